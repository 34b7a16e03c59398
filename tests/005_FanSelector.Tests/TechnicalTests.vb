Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

''' <summary>
''' The technical screen of a selected fan (J4, J8-J12), opened as the selection screen opens it:
''' technical values and chart, drives, isolators, ErP, drawing, specification, sound design and
''' the copy-to-clipboard items. Licence-gated items are run from behind the licence.
''' </summary>
Public Class TechnicalTests

    ''' <summary>
    ''' The best Z-position fan is checked on the technical tab, and then the fan's own ChartOptions
    ''' is checked as it follows the chart type, scale and pitch-angle controls.
    ''' </summary>
    <Fact>
    Public Sub TechnicalTabShowsTheFanAndTheChartFollowsTypeScaleAndPitchAngleOption()
        Dim fan As RALVOTROFan = SelectedFans(Constants.MotorPosition.Z).First()
        Dim technical As frmTechnical = Open(fan)

        Assert.Same(technical.tpTechInfo, technical.tcTechScreen.SelectedTabPage)
        Assert.Equal(fan.FullDescription, technical.lblFanTypeValue.Text)
        ' These labels echo the request built by SelectedFans: the default 2.5 m³/s and the fixed
        ' 700 Pa.
        Assert.Equal("2.50 m³/s", technical.lblRequiredAirVolumeValue.Text)
        Assert.Equal("Required Static Pressure", technical.lblRequiredPressure.Text)
        Assert.Equal("700 Pa", technical.lblStaticPressureValue.Text)
        Assert.Equal(fan.SelectionSpeed.ToString("0") & " rpm", technical.lblFanSpeedValue.Text)
        Assert.Equal(fan.Motors.ActiveMotor.RatedSpeed & " rpm", technical.lblMotorSpeedValue.Text)
        ' ErP product information at the optimum point.
        Assert.Equal(fan.ErPCompliance.OptimalSpeed.ToString("0"), technical.lblERPRPMValue.Text)
        ' The optimal volume is stored in m³/s and shown in m³/h, so 2.5 m³/s would show as 9000.
        Assert.Equal((fan.ErPCompliance.OptimalVolume * 3600).ToString("0"), technical.lblERPm3hValue.Text)
        Assert.Equal(fan.ErPCompliance.FMEGRating.ToString(), technical.lblErPNValue.Text)
        ' A belt drive without plenum: the belt rows show (no drive taken yet), the plenum rows do not.
        Assert.Equal(22.0F, technical.tblTechInfo.RowStyles(30).Height)
        Assert.Equal("-", technical.lblFanPulleyValue.Text)
        Assert.Equal(0.0F, technical.tblTechInfo.RowStyles(26).Height)
        ' The sound table: bands, then the inlet and outlet levels.
        Dim sound As String() = technical.tblSoundInfo.Controls.Cast(Of Control)().Select(Function(c) c.Text).ToArray()
        ' Only the first twelve texts are compared: the ten header cells, then the "Inlet Lw"
        ' caption and its 63 Hz level. This relies on the order of the table's Controls
        ' collection.
        Assert.Equal({"Hz", "63", "125", "250", "500", "1k", "2k", "4k", "8k", "Total", "Inlet Lw", fan.InletSpectrum.dB(0).ToString("0")}, sound.Take(12).ToArray())

        ' Chart type: the separate charts (index 0: pressure, power and efficiency panes), then the
        ' multi speed chart (2: one pane).
        Dim options As ChartOptions = DirectCast(fan, Fan).ChartOptions
        ' Index 0 maps to STP_WOV with three panes; index 2 maps to OEMEurope with a single pane.
        technical.cmbChartType.SelectedIndex = 0
        Assert.Equal(Constants.ChartType.STP_WOV, options.ChartType)
        Assert.Equal(3, technical.chtPerformance.MasterPane.PaneList.Count)
        technical.cmbChartType.SelectedIndex = 2
        Assert.Equal(Constants.ChartType.OEMEurope, options.ChartType)
        Assert.Equal(1, technical.chtPerformance.MasterPane.PaneList.Count)
        ' Scale: logarithmic axes.
        technical.cmbChartScale.SelectedIndex = 1
        Assert.Equal(Constants.ScaleType.Logrithmic, options.ScaleType)
        Assert.Equal(ZedGraph.AxisType.Log, technical.chtPerformance.GraphPane.XAxis.Type)
        ' The scale is set back to linear, and the X axis type follows it back.
        technical.cmbChartScale.SelectedIndex = 0
        Assert.Equal(ZedGraph.AxisType.Linear, technical.chtPerformance.GraphPane.XAxis.Type)
        ' The pitch-angle option sets the chart's option and redraws.
        technical.chkShowSelectedPitchangleOnly.Checked = True
        Assert.True(options.ShowSelectedCurvePitchAngleOnly)
        ' The option is cleared again after the check.
        technical.chkShowSelectedPitchangleOnly.Checked = False
    End Sub

    <Fact>
    Public Sub DrivesAreSelectedListedAndTakenByDoubleClick()
        ' Single throws unless exactly one selected fan has this description.
        Dim fan As RALVOTROFan = SelectedFans(Constants.MotorPosition.Z).Single(Function(f) f.FullDescription = "BDB 630/S1 (I)")
        Dim technical As frmTechnical = Open(fan)
        technical.btnDrives.PerformClick()
        Assert.Same(technical.tpDrives, technical.tcTechScreen.SelectedTabPage)
        ' DoEvents lets the tab change and its layout be processed before the drive selection
        ' runs.
        Application.DoEvents()

        ' Messages gathers what the action shows in message boxes. An empty list means the
        ' selection finished without complaint.
        Dim modals As New Program.Modals
        modals.Run(Sub() technical.btnSelectDrives.PerformClick())
        Assert.Empty(modals.Messages)
        Assert.True(fan.Drives.Count > 1)
        ' The drives view holds one DataGridView, with one row per drive of the fan.
        Dim grid As DataGridView = technical.gcDrives.Controls.OfType(Of DataGridView)().Single()
        Assert.Equal(fan.Drives.Count, grid.Rows.Count)
        ' After selection, the first drive in the list is the active one, and its fan speed fills
        ' the resultant-speed box.
        Assert.Same(fan.Drives.Item(0), fan.Drives.ActiveDrive)
        Assert.Equal(fan.Drives.Item(0).ActualFanSpeed.ToString("0"), technical.txtResultantSpeed.Text)

        ' A double-click on the second drive takes it: details and technical tab follow.
        Dim second As Drive = fan.Drives.Item(1)
        technical.gvDrives.FocusedRowHandle = 1
        ' The focused row is set on the view first. The protected OnCellDoubleClick is then called
        ' by reflection with row 1, just as a real double-click would raise it.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, New Object() {New DataGridViewCellEventArgs(0, 1)})
        Assert.Same(second, fan.Drives.ActiveDrive)
        Assert.Equal(second.ActualFanSpeed.ToString("0"), technical.txtResultantSpeed.Text)
        ' The pulley label joins pulley size, bush and fan shaft as "a / b / c mm". The belt label
        ' is pulley type then belt length.
        Assert.Equal(second.FanPulleySize & " / " & second.FanBush & " / " & fan.FanShaft & " mm", technical.lblFanPulleyValue.Text)
        Assert.Equal(second.PulleyType & " " & second.BeltLength & " mm", technical.lblBeltLengthValue.Text)

        ' Without a motor position W or Z no drive is selected.
        Dim top As RALVOTROFan = SelectedFans(Constants.MotorPosition.Top).First()
        Open(top).btnDrives.PerformClick()
        ' The drives tab of the Top fan is given time to settle before the click.
        Application.DoEvents()
        modals = New Program.Modals
        modals.Run(Sub() technical.btnSelectDrives.PerformClick())
        ' Exactly one message is expected, and the fan gets no drives.
        Assert.Equal({"You must select a motor position (W or Z)."}, modals.Messages.ToArray())
        Assert.Equal(0, top.Drives.Count)
    End Sub

    <Fact>
    Public Sub IsolatorsAreSelectedWithPointsAndModelsAndExported()
        Dim fan As RALVOTROFan = SelectedFans(Constants.MotorPosition.Z).Single(Function(f) f.FullDescription = "BDB 630/S1 (I)")
        Dim technical As frmTechnical = Open(fan)
        ' Without a licence the isolator item is hidden; its job is run from behind that check.
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, technical.btnIsolator.Visibility)
        ' PerformClick runs the item's handler even though the item is not visible.
        technical.btnIsolator.PerformClick()
        Assert.Same(technical.tpIsolator, technical.tcTechScreen.SelectedTabPage)
        Application.DoEvents()

        Dim selecting As New Program.Modals
        selecting.Run(Sub() technical.btnSelect.PerformClick())
        Assert.Empty(selecting.Messages)
        Dim points As DataGridView = technical.gcPoints.Controls.OfType(Of DataGridView)().Single()
        ' The first column of the points grid names its four rows in this order.
        Assert.Equal({"X", "Y", "Load", "Deflection"}, points.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
        Dim models As DataGridView = technical.gcIsolator.Controls.OfType(Of DataGridView)().Single()
        ' Exactly one IsolatorSP must be in the list, and its four point values fill the first
        ' model row after the "Isolator" caption.
        Dim isolator As IsolatorSP = Assert.Single(fan.Isolators.List.OfType(Of IsolatorSP)())
        Assert.Equal({"Isolator", isolator.PtA, isolator.PtB, isolator.PtC, isolator.PtD}, models.Rows(0).Cells.Cast(Of DataGridViewCell)().Take(5).Select(Function(c) CStr(c.Value)).ToArray())
        ' A chosen model never reads "-" at point A.
        Assert.NotEqual("-", isolator.PtA)
        ' The four loads share the whole weight shown.
        Dim loads As Isolator = fan.Isolators.List.Single(Function(i) i.IsolatorText = "Load")
        ' With precision 0, the four point loads must add up to the total weight shown once both
        ' are rounded to whole units.
        Assert.Equal(CDbl(technical.txtTotalWeight.Text), CDbl(loads.PtA) + CDbl(loads.PtB) + CDbl(loads.PtC) + CDbl(loads.PtD), 0)
        Assert.Equal(fan.Isolators.IsolatorInformation.WeightBareFan.ToString(), technical.txtWeightBareFan.Text)

        ' A Guid in "N" format (32 hex digits, no hyphens) gives each run its own temporary file
        ' name.
        Dim csv As String = Path.Combine(Path.GetTempPath(), "isolators-" & Guid.NewGuid().ToString("N") & ".csv")
        Dim modals As New Program.Modals
        ' The queued path answers the save dialog that the export opens.
        modals.Files.Enqueue(csv)
        modals.Run(Sub() technical.btnExport.PerformClick())
        Dim lines As String() = File.ReadAllLines(csv)
        ' The file is deleted right after reading, before any assertion can fail and leave it
        ' behind.
        File.Delete(csv)
        Assert.Equal("Point,Pt A,Pt B,Pt C,Pt D,Units", lines(0))
        ' After the header come the X and Y rows, then Load with unit "kg" and Isolator with an
        ' empty unit. Each row joins its four point values with commas.
        Assert.Equal("Load," & loads.PtA & "," & loads.PtB & "," & loads.PtC & "," & loads.PtD & ",kg", lines(3))
        Assert.Equal("Isolator," & isolator.PtA & "," & isolator.PtB & "," & isolator.PtC & "," & isolator.PtD & ",", lines(4))
    End Sub

    <Fact>
    Public Sub ErPDrawingAndSpecificationTabsShowTheFan()
        Dim fan As RALVOTROFan = SelectedFans(Constants.MotorPosition.Z).First()
        Dim technical As frmTechnical = Open(fan)

        Dim modals As New Program.Modals
        modals.Run(Sub() technical.btnErPCalculation.PerformClick())
        ' Assert.Single returns the one message the ErP item shows and fails on zero or several.
        Dim erp As String = Assert.Single(modals.Messages)
        Assert.StartsWith("ErP Compliance Debugging Information", erp)
        ' The label and the SKU are separated by four tabs.
        Assert.Contains("Fan SKU: " & vbTab & vbTab & vbTab & vbTab & fan.SKU, erp)

        ' BDB 500/S2, CW90, motor Z, medium bearings, frame 132: the drawing and its dimensions.
        Assert.Equal("BDB 500/S2 (II)", fan.FullDescription)
        ' This fan is the first of the Z list, so its drawing and dimensions come from that
        ' selection.
        technical.btnDrawing.PerformClick()
        Assert.Same(technical.tpDrawing, technical.tcTechScreen.SelectedTabPage)
        Assert.Equal(New Size(1000, 700), technical.imgDrawing.Image.Size)
        ' The drawing file name ends with the group, the handing and the motor position of this
        ' fan.
        Assert.EndsWith("bdb-cw90-z.wmf", technical.imgDrawing.ImageLocation)
        Assert.Equal({"A", "B", "H"}, technical.lstDimensions.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray())
        ' The first list item carries the A, B and H values in its subitems, in column order.
        Assert.Equal({"700", "625", "550"}, technical.lstDimensions.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())

        technical.btnSpecification.PerformClick()
        Assert.Same(technical.tpSpecification, technical.tcTechScreen.SelectedTabPage)
        ' The specification is read back as plain text with tab-separated label and value pairs.
        Dim page As String = technical.webSpecification.Text
        Assert.StartsWith("BDB 500/S2 (II)", page)
        Assert.Contains("Fan Speed" & vbTab & fan.SelectionSpeed.ToString("0") & " rpm", page)
        Assert.Contains("Fan & Motor Efficiency" & vbTab & fan.ErPCompliance.FanMotorEfficiency.ToString("0.0") & " %", page)
        ' A fan with no plenum gets no plenum line in its specification.
        Assert.DoesNotContain("Plenum Size", page)

        ' A motor on top has no drawing.
        technical = Open(SelectedFans(Constants.MotorPosition.Top).First())
        ' A new Modals is used so that only this click's message is collected.
        modals = New Program.Modals
        modals.Run(Sub() technical.btnDrawing.PerformClick())
        Assert.Equal({"No Drawing Found, Please contact Factory"}, modals.Messages.ToArray())
        ' With no drawing found, the image is cleared and the dimension list is left empty.
        Assert.Null(technical.imgDrawing.Image)
        Assert.Equal(0, technical.lstDimensions.Items.Count)
    End Sub

    <Fact>
    Public Sub BeltDrivenFdaDrawingTabShowsItsDimensions()
        ' Belt drive: the dimensions are looked up without a bearing letter, as BDB's.
        Dim fan As RALVOTROFan = SelectedFans(Constants.MotorPosition.Z, group:="FDA").First()
        Dim technical As frmTechnical = Open(fan)
        technical.btnDrawing.PerformClick()
        ' The file name follows the same group, handing and position pattern as for BDB.
        Assert.EndsWith("fda-cw90-z.wmf", technical.imgDrawing.ImageLocation)
        Assert.Equal({"A", "B", "H"}, technical.lstDimensions.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray())
    End Sub

    <Fact>
    Public Sub SoundHelpPagesShowTheirText()
        Dim technical As frmTechnical = Open(SelectedFans(Constants.MotorPosition.Z).First())
        technical.btnSound.PerformClick()
        ' The help window is one instance shown again for each page, so each page is answered apart.
        Dim shown As New List(Of String)
        ' A fresh Modals per button keeps each page's handler and capture separate.
        For Each button As DevExpress.XtraEditors.SimpleButton In {technical.btnNRNoiseInfo, technical.btnReverberationInfo, technical.btnOutletTypeInfo}
            Dim modals As New Program.Modals
            modals.Dialogs.Enqueue(Sub(window)
                                       ' The handler reads the help text and then closes the
                                       ' window, so the click can return and the next button can
                                       ' run.
                                       shown.Add(CType(window, frmInformation).htmlInformation.Text)
                                       window.Close()
                                   End Sub)
            modals.Run(Sub() button.PerformClick())
        Next
        ' Three captures mean each button showed its page once.
        Assert.Equal(3, shown.Count)
        Assert.StartsWith("Noise criteria (NR / NC)", shown(0))
        Assert.Contains("Private office, library, classroom" & vbTab & "NR30 - NR35", shown(0))
        Assert.StartsWith("Room and reverberation", shown(1))
        Assert.Contains("• At the junction of 3 surfaces, in a corner", shown(2))
    End Sub

    <Fact>
    Public Sub SoundDesignCalculationSheetOpensOnePdfPreviewPerClick()
        Dim fan As RALVOTROFan = SelectedFans(Constants.MotorPosition.Z).First()
        Dim technical As frmTechnical = Open(fan)
        ' The sound item is hidden without a licence; its job is run from behind that check.
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, technical.btnSound.Visibility)
        technical.btnSound.PerformClick()
        Assert.Same(technical.tpSound, technical.tcTechScreen.SelectedTabPage)
        Application.DoEvents()
        ' CalcEdit values are Decimal, so the 63 Hz inlet level is rounded to one decimal and
        ' converted before comparing.
        Assert.Equal(CDec(Math.Round(fan.InletSpectrum.dB(0), 1)), technical.txtSWL63.Value)

        technical.txtDuctWidth.Value = 400
        technical.txtDuctHeight.Value = 300
        technical.txtDuctLength.Value = 2
        ' The duct is added as 400 × 300 × 2, which the sheet later labels "(400mm x 300mm x
        ' 2mm)".
        technical.btnAddDuct.PerformClick()
        ' The dictionary fills the remaining outlet, room and distance inputs in one pass.
        For Each box As KeyValuePair(Of DevExpress.XtraEditors.CalcEdit, Decimal) In New Dictionary(Of DevExpress.XtraEditors.CalcEdit, Decimal) From {
                {technical.txtOutletWidth, 400}, {technical.txtOutletHeight, 300}, {technical.txtRoomSizeWidth, 5}, {technical.txtRoomSizeHeight, 3},
                {technical.txtRoomSizeLength, 4}, {technical.txtSoundReachingRoom, 100}, {technical.txtReverberationTime, 1},
                {technical.txtSoundReachingOutlet, 100}, {technical.txtDistanceToListener, 2}}
            box.Key.Value = box.Value
        Next

        ' The sheet (one instance) is shown twice; on the second, PDF is clicked once and opens one
        ' preview.
        Dim first As New Program.Modals
        ' The first showing is closed at once, so the second one exercises reopening the same
        ' sheet.
        first.Dialogs.Enqueue(Sub(window) window.Close())
        first.Run(Sub() technical.btnSoundCalculation.PerformClick())
        Dim rows As New List(Of String())
        Dim previews As Integer = 0
        Dim modals As New Program.Modals
        modals.Dialogs.Enqueue(Sub(window)
                                   Dim sheet As frmCalculationForm = CType(window, frmCalculationForm)
                                   ' Every row except the grid's new-row placeholder is copied out
                                   ' as cell strings before PDF is clicked.
                                   rows.AddRange(sheet.grdCalculation.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()))
                                   sheet.btnPDF.PerformClick()
                                   window.Close()
                               End Sub)
        ' Three preview handlers are queued, but only the count is asserted. Exactly one preview
        ' means a single PDF click opened one window.
        For k As Integer = 1 To 3
            modals.Dialogs.Enqueue(Sub(window)
                                       previews += 1
                                       window.Close()
                                   End Sub)
        Next
        modals.Run(Sub() technical.btnSoundCalculation.PerformClick())
        Assert.Equal(1, previews)

        ' The first row holds the SWL entering the system, formatted with two decimals.
        Assert.Equal("SWL entering system", rows(0)(0))
        Assert.Equal(fan.SoundDesign.FanSWLdB(0).ToString("f2"), rows(0)(1))
        Assert.Equal(fan.SoundDesign.DuctWorkSections(0).SubDuctTypeStr & " (400mm x 300mm x 2mm)", rows(1)(0))
        Dim last As String() = rows.Last()
        Assert.Equal("Additional treatment required", last(0))
        ' Index 4 of the treatment bands is the 1k band, following the 63, 125, 250, 500, 1k
        ' order. The box holds it rounded to one decimal, and the sheet's sixth cell shows it with
        ' "f2".
        Assert.Equal(CDec(Math.Round(fan.SoundDesign.Calculations.TreatmentRequired(4), 1)), technical.txtReq1000.Value)
        Assert.Equal(fan.SoundDesign.Calculations.TreatmentRequired(4).ToString("f2"), last(5))
    End Sub

    <Fact>
    Public Sub CopyItemsPutTheirTextOrImageOnTheClipboard()
        Dim fan As RALVOTROFan = SelectedFans(Constants.MotorPosition.Z).First()
        Dim technical As frmTechnical = Open(fan)
        ' Without a licence the copy items are hidden; their jobs are run from behind that check.
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, technical.btnCopyToClipboard.Visibility)
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, technical.btnCopyPerformancePoints.Visibility)
        ' The motor's phase and hertz go into the expected electrical details.
        Dim motor As Motor = fan.Motors.ActiveMotor

        ' Technical: every column with its heading while no column list is saved.
        Assert.Equal("Technical Data copied to clipboard", Copy(technical.btnCopyTechnical))
        ' Eleven headings, then the values. Fan Ref is empty, so two tabs stand between the fan
        ' type and the product code.
        Assert.Equal("Fan Type" & vbTab & "Fan Ref" & vbTab & "Product Code" & vbTab & "Fan Speed in RPM" & vbTab & "Sound Level" & vbTab & "Rated Power" & vbTab &
                     "Absorbed Power" & vbTab & "Fan Total Efficiency" & vbTab & "Motor Frame" & vbTab & "Electrical Details" & vbTab & "Requested Flow" & vbCrLf &
                     "BDB 500/S2 (II)" & vbTab & vbTab & "BDB500" & vbTab & fan.SelectionSpeed.ToString("0") & vbTab & fan.SelectiondB.ToString("0") & " dB(A)" & vbTab & "7.50 kW" & vbTab &
                     "5.32 kW" & vbTab & fan.SelectionTotalEfficiency.ToString("0.0") & " %" & vbTab & "7.5kW 4P 132" & vbTab & motor.Phase & " ph 400 V " & motor.RatedHertz & " Hz 4 pole" & vbTab & "2.50 m³/s",
                     Clipboard.GetText())
        ' With a saved list: its order, its chosen columns only, no headings.
        Try
            Dim headings As New Specialized.StringCollection
            ' The saved headings list sets the column order.
            headings.AddRange({"Product Code", "Fan Type", "Absorbed Power"})
            Program.Settings.ClipboardHeadings = headings
            Dim selections As New Specialized.StringCollection
            ' The selections choose which of those columns are copied.
            selections.AddRange({"Absorbed Power", "Product Code"})
            Program.Settings.ClipboardSelections = selections
            Program.Settings.CopyHeadingsToClipboard = False
            Copy(technical.btnCopyTechnical)
            ' Selections lists Absorbed Power before Product Code, yet Product Code comes first,
            ' so the order follows the headings list.
            Assert.Equal("BDB500" & vbTab & "5.32 kW", Clipboard.GetText())
            ' With selections off, every column in the headings list is copied, still in its order
            ' and still without a heading row.
            Program.Settings.UseClipboardSelections = False
            Copy(technical.btnCopyTechnical)
            Assert.Equal("BDB500" & vbTab & "BDB 500/S2 (II)" & vbTab & "5.32 kW", Clipboard.GetText())
        Finally
            ' Program.Settings persists beyond this test, so the defaults are restored even when
            ' an assertion fails.
            Program.Settings.ClipboardHeadings = Nothing
            Program.Settings.ClipboardSelections = Nothing
            Program.Settings.CopyHeadingsToClipboard = True
            Program.Settings.UseClipboardSelections = True
        End Try

        ' Images: Mono's X11 clipboard does not hand an image back to the process that put it
        ' there, so only its presence (in place of the text) is checked.
        Assert.Equal("Performance Chart copied to clipboard", Copy(technical.btnCopyChart))
        Assert.True(Clipboard.ContainsImage())
        Assert.False(Clipboard.ContainsText())

        ' Putting text on the clipboard first makes the later ContainsText check show that the
        ' drawing copy replaced the clipboard's content.
        Clipboard.SetText("-")
        Assert.Equal("Drawing copied to clipboard", Copy(technical.btnCopyDrawing))
        Assert.True(Clipboard.ContainsImage())
        Assert.False(Clipboard.ContainsText())
        ' Copying the drawing leaves the 1000 × 700 drawing loaded in the image box.
        Assert.Equal(New Size(1000, 700), technical.imgDrawing.Image.Size)

        Assert.Equal("Dimensions copied to clipboard", Copy(technical.btnCopyDimensions))
        ' A heading row and a value row, tab-separated and joined by CRLF.
        Assert.Equal("A" & vbTab & "B" & vbTab & "H" & vbCrLf & "700" & vbTab & "625" & vbTab & "550", Clipboard.GetText())

        ' Performance points: one row per point of the selected curve, at the fan's speed.
        Assert.Equal("Performance Points copied to clipboard", Copy(technical.btnCopyPerformancePoints))
        ' StringSplitOptions.None keeps empty entries, so a trailing CRLF would show up as an
        ' extra line and fail the count below.
        Dim lines As String() = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
        Dim curve As Curve = DirectCast(fan, Fan).Curves.SelectedCurve
        ' One heading line plus exactly one line per volume point of the selected curve.
        Assert.Equal(curve.Volume.Length + 1, lines.Length)
        Assert.Equal("Volume (m³/s)" & vbTab & "Pressure (Pa)" & vbTab & "Power (kW)" & vbTab & "Efficiency (%)", lines(0))
        ' Fan laws from the curve's speed to the fan's: volume by n, pressure by n² (within the density's 2 %).
        Dim ratio As Double = fan.SelectionSpeed / curve.Speed
        Dim first As String() = lines(1).Split(CChar(vbTab))
        Assert.InRange(CDbl(first(0)), curve.Volume(0) * ratio * 0.98, curve.Volume(0) * ratio * 1.02)
        ' The pressure of the first point is scaled by the speed ratio squared, with a ±2 %
        ' window.
        Assert.InRange(CDbl(first(1)), curve.Pressure(0) * ratio * ratio * 0.98, curve.Pressure(0) * ratio * ratio * 1.02)

        Assert.Equal("Sound Levels copied to clipboard", Copy(technical.btnCopySpectrum))
        lines = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal("Hz" & vbTab & "63" & vbTab & "125" & vbTab & "250" & vbTab & "500" & vbTab & "1k" & vbTab & "2k" & vbTab & "4k" & vbTab & "8k" & vbTab & "Total", lines(0))
        ' The inlet row holds the eight band levels rounded to whole numbers, then the overall
        ' level.
        Assert.Equal("Inlet Lw" & vbTab & String.Join(vbTab, Enumerable.Range(0, 8).Select(Function(b) fan.InletSpectrum.dB(b).ToString("0"))) & vbTab & fan.InletSpectrum.Overall.ToString("0"), lines(1))
        ' Three lines: the heading, the inlet row and one further row, with no trailing empty
        ' entry.
        Assert.Equal(3, lines.Length)
    End Sub

    ''' <summary>Clicks a copy item and returns the message it shows.</summary>
    Private Shared Function Copy(ByVal item As DevExpress.XtraBars.BarButtonItem) As String
        Dim modals As New Program.Modals
        modals.Run(Sub() item.PerformClick())
        ' Assert.Single fails if the click shows no message or more than one.
        Return Assert.Single(modals.Messages)
    End Function

    ''' <summary>Opens the technical screen of a fan as the selection screen does.</summary>
    Friend Shared Function Open(ByVal fan As RALVOTROFan) As frmTechnical
        Program.Start()
        ' The screen comes from Program.Forms, and ProcessFan loads the fan into it before
        ' SwitchForm shows it.
        Dim technical As frmTechnical = Program.Forms.frmTechnical
        technical.ProcessFan(fan)
        clsGlobal.SwitchForm(technical)
        ' DoEvents lets the switch and the first layout finish before callers read controls.
        Application.DoEvents()
        Return technical
    End Function

    ''' <summary>
    ''' The BDB (or group given) fans selected as the centrifugal screen asks for them: 2.5 m³/s (or
    ''' the volume in the unit given) at 700 Pa static, belt drive, CW90, medium bearings, a set with
    ''' the motor at the position given, power in the unit given (kW); best first.
    ''' </summary>
    Friend Shared Function SelectedFans(ByVal position As Constants.MotorPosition, Optional ByVal volume As Double = 2.5, Optional ByVal volumeUnit As Constants.VolumeUnit = Constants.VolumeUnit.vuM3S, Optional ByVal powerUnit As Constants.PowerUnit = Constants.PowerUnit.pukW, Optional ByVal group As String = "BDB") As List(Of RALVOTROFan)
        ' Program.Start runs first so the data and forms that Selection uses are ready.
        Program.Start()
        Dim info As New RALVOTROSelectionInformation
        info.Volume = volume
        info.VolumeUnit = volumeUnit
        info.PowerUnit = powerUnit
        info.Pressure = 700
        ' Only the given group is searched.
        info.FanGroups = New ArrayList({group})
        info.Construction = "SingleScroll"
        info.DriveType = Constants.DriveType.Belt
        info.Hertz = Constants.Hertz.Hertz50
        info.MotorBrand = "AC Motor"
        info.MotorVoltage = 400
        info.ServiceFactor = 0.1
        info.SelectionType = Constants.SelectionType.Optimized
        info.Handing = Constants.FanHanding.CW90
        info.Position = position
        info.Bearing = Constants.BearingLoad.Medium
        info.Arrangement = Constants.FanArrangement.Set
        ' 20 °C is the temperature the other tests take as the starting condition.
        info.Conditions.OperatingTemperature = 20
        Dim found As New List(Of RALVOTROFan)
        Dim engine As New Selection
        ' Cancel is never set, so every fan the engine raises is collected, in the order it raises
        ' them.
        AddHandler engine.OnFanSelected, Sub(fan As RALVOTROFan, ByRef Cancel As Boolean) found.Add(fan)
        engine.Selection(info, True)
        ' The list can be empty. Callers use First or Single, which throw in that case.
        Return found
    End Function

End Class
