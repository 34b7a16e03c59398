Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.Constants
Imports Drabetec.Cheetah2.ObnoNia
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Columns

''' <summary>
''' Selection screen of the axial fan groups (opened for an "AXIAL" group from the product
''' groups and the fan type selection): the axial counterpart of frmFanCentrifugalSelect. The
''' products of the group's category, the duty and the operating conditions go to 013's
''' Selection; the fans it selects are listed, a row opens the technical screen or goes to the
''' project.
''' </summary>
Public Class frmFanAxialSelect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The selection engine. WithEvents lets OnFanSelected, OnFanUnSelected and
    ''' OnFanSelectionComplete receive the events it raises for each fan it accepts or rejects, and
    ''' when it finishes, during the Selection call in btnSelect_ItemClick.
    ''' </summary>
    Private WithEvents RALVOTRO As New Selection
    ''' <summary>
    ''' One request object serves every run. btnSelect_ItemClick overwrites each field before a run.
    ''' OnFanSelectionComplete then attaches the rejections and serializes the whole object for
    ''' Metrics.
    ''' </summary>
    Private SelectionInformation As New RALVOTROSelectionInformation
    ''' <summary>
    ''' Holds one entry per rejected fan of the current run. It is cleared when a selection starts
    ''' and handed to SelectionInformation.ResultInfo on completion.
    ''' </summary>
    Private ResultInformation As New List(Of Drabetec.Cheetah2.SelectionInformation.ResultInformation)
    ''' <summary>
    ''' Holds the group ids sent to the selection. SetFanGroups starts it with the requested group.
    ''' Each check change replaces it with the texts of the checked boxes, which are the group ids.
    ''' </summary>
    Private FanGroups As New ArrayList
    Private Category As Integer

    ''' <summary>
    ''' Messages for no results and for input that cannot be converted. Each holds a language key
    ''' and an English text, and is read through .Text when shown.
    ''' </summary>
    Public NoResultsFound As New LangText("NoResultsFound", "Unable to find a solution to your requested criteria.")
    Public lblPleaseCheckDuty As New LangText("lblPleaseCheckDuty", "Please check your duty.")
    Public lblPleaseCheckTemperature As New LangText("lblPleaseCheckTemperature", "Please check your operating temperature.")
    Public lblPleaseCheckAltitude As New LangText("lblPleaseCheckAltitude", "Please check your operating altitude.")

    ''' <summary>
    ''' Hosts the Tools bar built in New. The four bar buttons below are its items.
    ''' </summary>
    Friend WithEvents BarManager1 As New DevExpress.XtraBars.BarManager
    Friend WithEvents btnBack As New DevExpress.XtraBars.BarButtonItem With {.Name = "btnBack", .Caption = "Back", .Glyph = My.Resources.arrow_180_small}
    Friend WithEvents btnSelect As New DevExpress.XtraBars.BarButtonItem With {.Name = "btnSelect", .Caption = "Select", .Glyph = My.Resources.magnifier}
    Friend WithEvents btnShowTech As New DevExpress.XtraBars.BarButtonItem With {.Name = "btnShowTech", .Caption = "Show Technical Information", .Glyph = My.Resources.chart_curve}
    Friend WithEvents btnAddToProject As New DevExpress.XtraBars.BarButtonItem With {.Name = "btnAddToProject", .Caption = "Add to project", .Glyph = My.Resources.add}

    Friend WithEvents pnlInput As New Panel With {.Name = "pnlInput", .Dock = DockStyle.Top, .Height = 150}
    Friend WithEvents grpProducts As New GroupControl With {.Name = "grpProducts", .Text = "Products", .Location = New Point(3, 3), .Size = New Size(110, 140)}
    Friend WithEvents scrollProducts As New Panel With {.Name = "scrollProducts", .Dock = DockStyle.Fill, .AutoScroll = True}
    Friend WithEvents grpFanDuty As New GroupControl With {.Name = "grpFanDuty", .Text = "Fan Duty", .Location = New Point(119, 3), .Size = New Size(230, 140)}
    Friend WithEvents lblVolume As New LabelControl With {.Name = "lblVolume", .Text = "Volume", .Location = New Point(8, 30)}
    Friend WithEvents txtVolume As New CalcEdit With {.Name = "txtVolume", .Location = New Point(83, 25), .Size = New Size(68, 22)}
    Friend WithEvents cmbVolumeUnit As New LookUpEdit With {.Name = "cmbVolumeUnit", .Location = New Point(157, 25), .Size = New Size(60, 20)}
    Friend WithEvents lblPressure As New LabelControl With {.Name = "lblPressure", .Text = "Pressure", .Location = New Point(8, 56)}
    Friend WithEvents txtPressure As New CalcEdit With {.Name = "txtPressure", .Location = New Point(83, 51), .Size = New Size(68, 22)}
    Friend WithEvents cmbPressureUnit As New LookUpEdit With {.Name = "cmbPressureUnit", .Location = New Point(157, 51), .Size = New Size(60, 20)}
    ''' <summary>
    ''' A zero-size button, so it never shows. It is used as the form's AcceptButton, because a bar
    ''' item is not a control and cannot fill that role. Pressing Enter in an input therefore clicks
    ''' it, and it forwards to btnSelect.
    ''' </summary>
    Friend WithEvents btnSelectDefault As New Button With {.Name = "btnSelectDefault", .Location = New Point(183, 124), .Size = New Size(0, 0)}
    Friend WithEvents grpPressure As New GroupControl With {.Name = "grpPressure", .Text = "Pressure", .Location = New Point(355, 3), .Size = New Size(80, 140)}
    ''' <summary>
    ''' Item values are 0 for Static and 1 for Total. Its index is loaded from the PressureType
    ''' setting, and its EditValue becomes the request's PressureType.
    ''' </summary>
    Friend WithEvents radPressureType As New RadioGroup With {.Name = "radPressureType", .Dock = DockStyle.Fill}
    Friend WithEvents grpOptions As New GroupControl With {.Name = "grpOptions", .Text = "Conditions", .Location = New Point(441, 3), .Size = New Size(180, 140)}
    Friend WithEvents lblTemperature As New LabelControl With {.Name = "lblTemperature", .Text = "Temperature", .Location = New Point(8, 30)}
    Friend WithEvents txtTemp As New CalcEdit With {.Name = "txtTemp", .Location = New Point(85, 25), .Size = New Size(59, 22)}
    Friend WithEvents lblTemperatureUnit As New LabelControl With {.Name = "lblTemperatureUnit", .Location = New Point(150, 30)}
    Friend WithEvents lblAltitude As New LabelControl With {.Name = "lblAltitude", .Text = "Altitude", .Location = New Point(8, 56)}
    Friend WithEvents txtAltitude As New CalcEdit With {.Name = "txtAltitude", .Location = New Point(85, 51), .Size = New Size(59, 22)}
    Friend WithEvents lblAltitudeUnit As New LabelControl With {.Name = "lblAltitudeUnit", .Location = New Point(150, 56)}
    Friend WithEvents lblHz As New LabelControl With {.Name = "lblHz", .Text = "Motor", .Location = New Point(8, 82)}
    ''' <summary>
    ''' Index 0 is 50 Hz and index 1 is 60 Hz. The index is read from the MotorFrequency setting,
    ''' and btnSelect_ItemClick maps it to Hertz.
    ''' </summary>
    Friend WithEvents cmbHz As New ComboBoxEdit With {.Name = "cmbHz", .Location = New Point(85, 77), .Size = New Size(59, 20)}

    ''' <summary>
    ''' A flat list of the selected fans. Each node's Tag holds its RALVOTROFan, which the red
    ''' styling, the technical screen and the project read back.
    ''' </summary>
    Friend WithEvents trResults As New DevExpress.XtraTreeList.TreeList With {.Name = "trResults", .Dock = DockStyle.Fill}
    Friend WithEvents colModel As New TreeListColumn With {.Name = "colModel", .FieldName = "colModel", .Caption = "Model", .Visible = True, .VisibleIndex = 0}
    Friend WithEvents colSize As New TreeListColumn With {.Name = "colSize", .FieldName = "colSize", .Caption = "Size", .Visible = True, .VisibleIndex = 1}
    Friend WithEvents colPitchAngle As New TreeListColumn With {.Name = "colPitchAngle", .FieldName = "colPitchAngle", .Caption = "Pitch Angle", .Visible = True, .VisibleIndex = 2}
    Friend WithEvents colVelocity As New TreeListColumn With {.Name = "colVelocity", .FieldName = "colVelocity", .Caption = "Velocity", .Visible = True, .VisibleIndex = 3}
    Friend WithEvents colPower As New TreeListColumn With {.Name = "colPower", .FieldName = "colPower", .Caption = "Power", .Visible = True, .VisibleIndex = 4}
    Friend WithEvents colSFP As New TreeListColumn With {.Name = "colSFP", .FieldName = "colSFP", .Caption = "SFP", .Visible = True, .VisibleIndex = 5}
    Friend WithEvents colTotalEfficiency As New TreeListColumn With {.Name = "colTotalEfficiency", .FieldName = "colTotalEfficiency", .Caption = "Total Eff", .Visible = True, .VisibleIndex = 6}
    Friend WithEvents colStaticEfficiency As New TreeListColumn With {.Name = "colStaticEfficiency", .FieldName = "colStaticEfficiency", .Caption = "Static Eff", .Visible = True, .VisibleIndex = 7}
    Friend WithEvents colSoundLevel As New TreeListColumn With {.Name = "colSoundLevel", .FieldName = "colSoundLevel", .Caption = "dB(A)", .Visible = True, .VisibleIndex = 8}
    Friend WithEvents colSpeed As New TreeListColumn With {.Name = "colSpeed", .FieldName = "colSpeed", .Caption = "Speed", .Visible = True, .VisibleIndex = 9}
    Friend WithEvents colFrame As New TreeListColumn With {.Name = "colFrame", .FieldName = "colFrame", .Caption = "Frame", .Visible = True, .VisibleIndex = 10}
    Friend WithEvents colRating As New TreeListColumn With {.Name = "colRating", .FieldName = "colRating", .Caption = "Rating", .Visible = True, .VisibleIndex = 11}
    Friend WithEvents colPoles As New TreeListColumn With {.Name = "colPoles", .FieldName = "colPoles", .Caption = "Pole", .Visible = True, .VisibleIndex = 12}
    Friend WithEvents colHz As New TreeListColumn With {.Name = "colHz", .FieldName = "colHz", .Caption = "Hz", .Visible = True, .VisibleIndex = 13}
    Friend WithEvents colErP As New TreeListColumn With {.Name = "colErP", .FieldName = "colErP", .Caption = "ErP", .Visible = True, .VisibleIndex = 14}
    ''' <summary>
    ''' Hidden until OnFanSelected appends a fan outside its recommended range. ClearResultGrid
    ''' hides it again.
    ''' </summary>
    Friend WithEvents lblOutsideOperatingRange As New LabelControl With {.Name = "lblOutsideOperatingRange", .Text = "* Red colour - fan outside recommended operating range.", .Dock = DockStyle.Bottom, .Visible = False}

    Public Sub New()
        Name = "frmFanAxialSelect"
        Text = "Axial Fan Selection"
        ClientSize = New Size(1000, 600)

        Dim bar As New DevExpress.XtraBars.Bar With {.BarName = "Tools", .Text = "Tools"}
        ' The True passed with btnSelect starts a new group, so a separator sits between Back and
        ' the other three buttons.
        bar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(btnBack), New DevExpress.XtraBars.LinkPersistInfo(btnSelect, True), New DevExpress.XtraBars.LinkPersistInfo(btnShowTech), New DevExpress.XtraBars.LinkPersistInfo(btnAddToProject)})
        BarManager1.Bars.Add(bar)
        BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {btnBack, btnSelect, btnShowTech, btnAddToProject})
        ' Binds the bars to this form; without it the toolbar is not shown.
        BarManager1.Form = Me

        grpProducts.Controls.Add(scrollProducts)
        grpFanDuty.Controls.AddRange(New Control() {lblVolume, txtVolume, cmbVolumeUnit, lblPressure, txtPressure, cmbPressureUnit, btnSelectDefault})
        ' The values are Short 0 and 1, matching the index set from settings and SetDuty.
        radPressureType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "Static"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Total")})
        grpPressure.Controls.Add(radPressureType)
        cmbHz.Properties.Items.AddRange(New Object() {"50 Hz", "60 Hz"})
        ' Disabling typing limits the combo to the two listed entries, so the index mapping to 50
        ' or 60 Hz holds.
        cmbHz.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        grpOptions.Controls.AddRange(New Control() {lblTemperature, txtTemp, lblTemperatureUnit, lblAltitude, txtAltitude, lblAltitudeUnit, lblHz, cmbHz})
        pnlInput.Controls.AddRange(New Control() {grpProducts, grpFanDuty, grpPressure, grpOptions})

        ' AppendNode fills cells by position, so this column order must match the order of the
        ' value array in OnFanSelected.
        trResults.Columns.AddRange(New TreeListColumn() {colModel, colSize, colPitchAngle, colVelocity, colPower, colSFP, colTotalEfficiency, colStaticEfficiency, colSoundLevel, colSpeed, colFrame, colRating, colPoles, colHz, colErP})
        trResults.OptionsBehavior.Editable = False
        ' Docked controls are laid out from the last added to the first. pnlInput takes the top
        ' and the label the bottom, then trResults fills what is left.
        Controls.AddRange(New Control() {trResults, lblOutsideOperatingRange, pnlInput})
        AcceptButton = btnSelectDefault
    End Sub

    Public Sub ResetPermissions()
        ' The Add to project button is shown only when the licence's AllowProjects entry reads
        ' true. The method is public so it can be re-run after the licence changes.
        btnAddToProject.Visibility = IIf(frmMain.Licence("AllowProjects").AsBoolean(True), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
    End Sub

    Public Sub UpdateLanguages()
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub

    Private Sub frmFanAxialSelect_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        UpdateLanguages()

        ' The unit lists come from the database, as on the centrifugal screen, before the saved
        ' units are selected.
        For Each unit As KeyValuePair(Of LookUpEdit, String) In New Dictionary(Of LookUpEdit, String) From {{cmbVolumeUnit, "VOLUME"}, {cmbPressureUnit, "PRESSURE"}}
            ' Both unit lookups get the same setup. The data source is reset and the columns
            ' cleared first, so loading again does not stack a second fUnitText column.
            With unit.Key.Properties
                .DataSource = Nothing
                .Columns.Clear()
                Using ta As New dbRALVOTROTableAdapters.tUnitsTableAdapter
                    Dim tU As dbRALVOTRO.tUnitsDataTable = ta.GetDataByUnitType(unit.Value)
                    .DataSource = tU
                    ' Sizing the drop-down to the row count shows every unit without scrolling.
                    .DropDownRows = tU.Count
                End Using
                ' The lookup shows fUnitText but keeps fUnitId as its value, which is what the
                ' request's unit fields receive.
                .DisplayMember = "fUnitText"
                .ValueMember = "fUnitId"
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitText"))
                .ShowHeader = False
                .ShowFooter = False
            End With
        Next

        ' Saved unit ids are cast to Short, as SetDuty does, so both paths select the lookup by
        ' the same value type. These assignments fire ClearResultGrid, which is harmless on an
        ' empty grid.
        cmbVolumeUnit.EditValue = CShort(My.Settings.VolumeUnit)
        cmbPressureUnit.EditValue = CShort(My.Settings.PressureUnit)
        radPressureType.SelectedIndex = My.Settings.PressureType
        cmbHz.SelectedIndex = My.Settings.MotorFrequency
        lblTemperatureUnit.Text = Conversion.TemperatureUnitToString(My.Settings.TemperatureUnit, Nothing)
        ' The default temperature is the same ambient in either unit: 20 °C × 9/5 + 32 = 68 °F.
        ' Any other unit leaves the field unchanged.
        Select Case My.Settings.TemperatureUnit
            Case TemperatureUnit.C : txtTemp.Value = 20
            Case TemperatureUnit.F : txtTemp.Value = 68
        End Select
        lblAltitudeUnit.Text = Conversion.DistanceUnitToString(My.Settings.DistanceUnit, Nothing)
        ' The altitude starts at 0 in the configured distance unit.
        txtAltitude.Value = 0

        ResetPermissions()
    End Sub

    ''' <summary>
    ''' One check box per axial group of the category, the requested one checked.
    ''' </summary>
    Public Sub SetFanGroups(ByVal FanGroupId As String, ByVal FanGroupCategory As Integer)
        Category = FanGroupCategory
        ' Only the requested group is selected at first, matching the single box checked below. If
        ' that id is not among the category's rows, no box is checked but FanGroups still holds
        ' it.
        FanGroups.Clear()
        FanGroups.Add(FanGroupId)

        Using tFanGroupsTA As New dbRALVOTROTableAdapters.tFanGroupsTableAdapter
            Using tFanGroupsDT As New dbRALVOTRO.tFanGroupsDataTable
                ' The rows are limited to this category, the AXIAL type and two licence values.
                tFanGroupsTA.FillByCategory(tFanGroupsDT, FanGroupCategory, "AXIAL", frmMain.Licence("Program Mode").AsInteger(0), frmMain.Licence("LicenceLevel").AsInteger(1))
                ' Boxes from an earlier group are removed before rebuilding, so switching groups
                ' leaves no stale products.
                scrollProducts.Controls.Clear()
                For i As Integer = 0 To tFanGroupsDT.Rows.Count - 1
                    ' Boxes stack 20 pixels apart, so row i = 3 sits at y = 60. The box's Text is
                    ' the group id, which checkProduct_CheckChanged reads back.
                    Dim cb As New CheckEdit With {.Name = "chk" & tFanGroupsDT(i).fFanGroupId, .Text = tFanGroupsDT(i).fFanGroupId, .Location = New Point(6, i * 20), .Size = New Size(65, 20)}
                    ' Checked is set before the handler is attached, so this initial check does
                    ' not run checkProduct_CheckChanged.
                    cb.Checked = (tFanGroupsDT(i).fFanGroupId = FanGroupId)
                    AddHandler cb.CheckedChanged, AddressOf checkProduct_CheckChanged
                    scrollProducts.Controls.Add(cb)
                Next
            End Using
        End Using

        ' The group set has changed, so results from the old groups are dropped.
        ClearResultGrid()
    End Sub

    ''' <summary>
    ''' Sets the duty and runs the selection, as the fan type selection opens the screen.
    ''' </summary>
    Public Sub SetDuty(ByVal Volume As Double, ByVal Pressure As Double, ByVal VolumeUnit As Integer, ByVal PressureUnit As Integer, ByVal PressureType As PressureType)
        ' The duty values are written as text. Each edit, like each unit and type change below,
        ' raises ClearResultGrid before the click.
        txtVolume.Text = Volume
        txtPressure.Text = Pressure
        cmbVolumeUnit.EditValue = CShort(VolumeUnit)
        cmbPressureUnit.EditValue = CShort(PressureUnit)
        radPressureType.SelectedIndex = PressureType
        ' Raises ItemClick, so the selection runs at once with the temperature, altitude and motor
        ' frequency currently on screen.
        btnSelect.PerformClick()
    End Sub

    Private Sub checkProduct_CheckChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Every control in scrollProducts is a CheckEdit added by SetFanGroups, so the cast holds.
        ' The list keeps the box order.
        Dim checked As List(Of String) = scrollProducts.Controls.Cast(Of CheckEdit)().Where(Function(c) c.Checked).Select(Function(c) c.Text).ToList()
        ' At least one product stays checked; re-checking the sender comes back here.
        If checked.Count = 0 Then
            ' The nested call this causes finds one box checked, sets FanGroups to it and clears
            ' the grid. The outer call then stops here.
            CType(sender, CheckEdit).Checked = True
            Exit Sub
        End If
        ' A new list replaces the old one rather than changing it, so a list already handed to
        ' SelectionInformation.FanGroups keeps its contents.
        FanGroups = New ArrayList(checked)
        ClearResultGrid()
    End Sub

    ''' <summary>
    ''' Any change to the duty, its units, the pressure type or the motor frequency empties the
    ''' results, so rows never outlast the inputs they came from.
    ''' </summary>
    Private Sub ClearResultGrid() Handles cmbVolumeUnit.EditValueChanged, cmbPressureUnit.EditValueChanged, txtVolume.EditValueChanged, _
        txtPressure.EditValueChanged, radPressureType.SelectedIndexChanged, cmbHz.EditValueChanged
        If trResults.Nodes.Count > 0 Then trResults.Nodes.Clear()
        lblOutsideOperatingRange.Visible = False
    End Sub

    Private Sub btnSelectDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectDefault.Click
        btnSelect.PerformClick()
    End Sub

    Private Sub btnSelect_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSelect.ItemClick
        ' The outer Finally also runs on each Exit Sub below, so a rejected input still re-enables
        ' the panel and the button and restores the cursor.
        Try
            Me.Cursor = Cursors.WaitCursor
            btnSelect.Enabled = False
            ' Disabling the inputs during the run blocks edits that would fire ClearResultGrid
            ' while rows are being appended.
            pnlInput.Enabled = False
            If My.Settings.ShowDebug Then
                ' frmDebug here is the form's default instance, the same one OnFanUnSelected
                ' fills.
                frmDebug.lstDebug.Items.Clear()
            End If
            ClearResultGrid()
            ' Rejections are gathered per run only.
            ResultInformation.Clear()

            With SelectionInformation
                Try
                    ' If the entered text cannot be converted by these assignments, the catch
                    ' tells the user to check the duty and the run stops.
                    .Volume = txtVolume.Text
                    .Pressure = txtPressure.Text
                Catch ex As Exception
                    MessageBox.Show(lblPleaseCheckDuty.Text)
                    Exit Sub
                End Try
                .VolumeType = VolumeType.Total
                .VolumeUnit = cmbVolumeUnit.EditValue
                .PressureUnit = cmbPressureUnit.EditValue
                .PressureType = radPressureType.EditValue
                .PowerUnit = My.Settings.PowerUnit
                .VelocityUnit = My.Settings.VelocityUnit
                .IncludeNonStandard = My.Settings.ShowNonStandard

                Try
                    ' The temperature and altitude are converted in the same way, each with its
                    ' own message.
                    .Conditions.OperatingTemperature = txtTemp.EditValue
                Catch ex As Exception
                    MessageBox.Show(lblPleaseCheckTemperature.Text)
                    Exit Sub
                End Try
                .Conditions.TemperatureUnit = My.Settings.TemperatureUnit
                Try
                    .Conditions.Altitude = txtAltitude.EditValue
                Catch ex As Exception
                    MessageBox.Show(lblPleaseCheckAltitude.Text)
                    Exit Sub
                End Try
                .Conditions.AltitudeUnit = My.Settings.DistanceUnit

                ' The axial groups are direct driven: the motor's speed, the blade angle chosen.
                .DriveType = DriveType.Direct
                .SelectionType = SelectionType.UserDefined
                ' Index 0 gives 50 Hz; any other index gives 60.
                .Hertz = If(cmbHz.SelectedIndex = 0, 50, 60)
                .MotorBrand = My.Settings.MotorBrand
                .MotorVoltage = 400
                ' The setting is a percentage: a stored 115 gives a factor of 1.15.
                .ServiceFactor = My.Settings.MotorServiceFactor / 100
                .MinimumDuty = My.Settings.MinimumDuty
                .MaximumDuty = My.Settings.MaximumDuty
                .FanType = FanType.Axial

                ' The captions are rebuilt on each run with the unit from the current settings
                ' appended in parentheses, because those units may change between runs.
                colVelocity.Caption = clsLanguageEngine.Lang(Me.Name & ".colVelocity", "+|+") & " (" & Conversion.VelocityUnitToString(.VelocityUnit, Nothing) & ")"
                colPower.Caption = clsLanguageEngine.Lang(Me.Name & ".colPower", "+|+") & " (" & Conversion.PowerUnitToString(.PowerUnit, Nothing) & ")"

                ' The previous run's rejections are removed from the request before it goes out.
                ' OnFanSelectionComplete fills it again.
                .ResultInfo = Nothing
                .FanGroups = FanGroups

                RALVOTRO.Selection(SelectionInformation, True)
            End With
        Finally
            pnlInput.Enabled = True
            btnSelect.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The values follow the column order set in New. Pitch angle, velocity and efficiencies round
    ''' to 1 decimal, power and SFP to 2. dB and speed round to whole numbers, where Math.Round
    ''' takes ties to even: 1234.5 gives 1234. The Tag keeps the fan for later use.
    ''' </summary>
    Private Sub OnFanSelected(ByVal Fan As RALVOTROFan, ByRef Cancel As Boolean) Handles RALVOTRO.OnFanSelected
        Dim Motor As Motor = Fan.Motors.ActiveMotor
        trResults.AppendNode(New Object() {Fan.Description, Fan.Diameter, Math.Round(Fan.SelectionPitchAngle, 1), Math.Round(Fan.SelectionVelocity, 1), Math.Round(Fan.SelectionPower, 2), _
            Math.Round(Fan.SelectionSpecificFanPower, 2), Math.Round(Fan.SelectionTotalEfficiency, 1), Math.Round(Fan.SelectionStaticEfficiency, 1), Math.Round(Fan.SelectiondB), _
            Math.Round(Fan.SelectionSpeed), Motor.FrameSize, Motor.RatedPower, Motor.Poles, Motor.Hertz, Fan.ErPCompliance.FMEGRatingString}, Nothing).Tag = Fan
        ' A single out-of-range fan is enough to show the legend. The rows themselves turn red in
        ' trResults_NodeCellStyle.
        If Not Fan.RecommendedOperatingRange Then lblOutsideOperatingRange.Visible = True
    End Sub

    Private Sub OnFanUnSelected(ByVal Fan As RALVOTROFan, ByRef Cancel As Boolean) Handles RALVOTRO.OnFanUnSelected
        ' Stores what the engine reports for each rejected fan: its identity, its actual duty and
        ' the rejection reason and result. OnFanSelectionComplete attaches this to the request.
        ResultInformation.Add(New Drabetec.Cheetah2.SelectionInformation.ResultInformation With {.SKU = Fan.SKU, .FanGroup = Fan.FanGroupId, _
        .ActualVolume = Fan.SelectionVolume, .ActualPressure = Fan.SelectionPressure, .ActualPower = Fan.SelectionPower, _
        .RejectionResult = Fan.RejectionResult, .RejectionText = Fan.RejectionText, .SelectionResult = Fan.SelectionResult})

        If My.Settings.ShowDebug Then
            ' With ShowDebug on, the debug window opens at the first rejection and lists each
            ' rejected fan with its reason.
            If Not frmDebug.Visible Then frmDebug.Show()
            frmDebug.lstDebug.Items.Add(Fan.Description & " : " & "Rejection Reason = " & Fan.RejectionText)
        End If
    End Sub

    Private Sub OnFanSelectionComplete(ByVal ResultCount As Integer) Handles RALVOTRO.OnFanSelectionComplete
        ' Column widths are fitted once all rows exist.
        trResults.BestFitColumns()
        SelectionInformation.ResultInfo = ResultInformation
        ' The request is recorded together with all rejections before the zero-result check, so a
        ' failed search is recorded too.
        Metrics.Record(Metrics.ElementType.Selection, Helpers.SerializeToString(SelectionInformation))

        If ResultCount = 0 Then
            XtraMessageBox.Show(NoResultsFound.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Sorting by size ascending makes MoveFirst focus the smallest fan, so Show Technical
        ' works without a click.
        colSize.SortOrder = SortOrder.Ascending
        trResults.FocusedNode = trResults.MoveFirst()
    End Sub

    Private Sub trResults_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles trResults.NodeCellStyle
        ' Called for each cell, so a whole row turns red. Every node comes from OnFanSelected with
        ' a fan in its Tag, so the cast holds.
        If Not DirectCast(e.Node.Tag, RALVOTROFan).RecommendedOperatingRange Then e.Appearance.ForeColor = Color.Red
    End Sub

    Private Sub GridToTechnical() Handles btnShowTech.ItemClick, trResults.DoubleClick
        ' A click on Show Technical with no row focused, or a double click on an empty grid, does
        ' nothing.
        If trResults.FocusedNode Is Nothing Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim fan As RALVOTROFan = DirectCast(trResults.FocusedNode.Tag, RALVOTROFan)
            Metrics.Record(Metrics.ElementType.FanView, fan.SKU)
            ' The fan is loaded into the technical screen before the switch, so that screen shows
            ' it when it appears.
            frmTechnical.ProcessFan(fan)
            clsGlobal.SwitchForm(frmTechnical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub GridToProject() Handles btnAddToProject.ItemClick
        ' Every selected row is added and recorded. With nothing selected, nothing happens.
        For i As Integer = 0 To trResults.Selection.Count - 1
            Dim fan As RALVOTROFan = DirectCast(trResults.Selection(i).Tag, RALVOTROFan)
            Metrics.Record(Metrics.ElementType.FanAddedToProject, fan.SKU)
            frmProject.AddFan(fan)
            clsGlobal.SwitchForm(frmProject)
        Next
    End Sub

    Private Sub btnBack_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBack.ItemClick
        ' Hiding rather than closing keeps this instance, with its inputs and results, for the
        ' next time it is shown.
        Me.Hide()
    End Sub

End Class
