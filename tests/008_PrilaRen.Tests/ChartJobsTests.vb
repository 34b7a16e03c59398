Imports System.Windows.Forms.DataVisualization.Charting
Imports Xunit

''' <summary>
''' The chart screens as a user reaches them from the fan selection window: the product
''' detail (Form_Spec) and the curve analysis (Form_Curve), checked on what their charts drew.
''' </summary>
Public Class ChartJobsTests

    ''' <summary>Searches the model by name, selects it and clicks Button, then waits for the form of type T.</summary>
    Private Shared Function OpenFor(Of T As Form)(ByVal Model As String, ByVal Button As Button) As T
        ProgramTests.Start()
        ' No duty point from the query: the screens start from the measured curves at 1.2 kg/m³.
        g_MainWin.Button_ClearQuery.PerformClick()
        g_MainWin.TextBox_ProductName.Text = ""
        g_MainWin.TextBox_ProductName.Text = Model
        ProgramTests.Query(g_MainWin.Button_NameSearch)
        g_MainWin.ListView_result.Items(0).Selected = True
        ProgramTests.Pump(Function() Button.Enabled)
        ' The form this click opens, not one another job left open.
        Dim before As List(Of T) = Application.OpenForms.OfType(Of T)().ToList()
        Dim isNew As Func(Of T, Boolean) = Function(f) f.Visible AndAlso Not before.Contains(f)
        Button.PerformClick()
        ProgramTests.Pump(Function() Not g_MainWin.BGW_ReadData.IsBusy AndAlso Application.OpenForms.OfType(Of T)().Any(isNew))
        Dim shown As T = Application.OpenForms.OfType(Of T)().Last(isNew)
        Dim settle As DateTime = DateTime.Now.AddMilliseconds(300)
        ProgramTests.Pump(Function() DateTime.Now > settle)
        Return shown
    End Function

    ''' <summary>Runs Job, closing the message box it shows on the way.</summary>
    Private Shared Sub AnswerMessage(ByVal Job As Action)
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f.GetType().Name = "MessageBoxForm" Then f.Close()
                                    Next
                                End Sub
        answer.Start()
        Try
            Job()
        Finally
            answer.Stop()
        End Try
    End Sub

    ''' <summary>Runs Job, which shows a form of type T modally; Inspect sees that form, then it is closed.</summary>
    Private Shared Sub WhileShown(Of T As Form)(ByVal Job As Action, ByVal Inspect As Action(Of T))
        Dim failure As Exception = Nothing, f As T = Nothing
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                    If f Is Nothing Then Return
                                    answer.Stop()
                                    Try
                                        Inspect(f)
                                    Catch ex As Exception
                                        failure = ex
                                    Finally
                                        f.Close()
                                    End Try
                                End Sub
        answer.Start()
        Try
            Job()
        Finally
            answer.Stop()
            ' A form closed from ShowDialog is only hidden: dispose of it as its caller never does.
            If f IsNot Nothing Then f.Dispose()
        End Try
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>Raises a control's protected On... method, as the user's mouse would.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal Name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Private Shared Function Points(ByVal s As Series) As String
        Return String.Join(" ", s.Points.Select(Function(p) p.XValue & ";" & p.YValues(0)))
    End Function

    <Fact>
    Public Sub ProductDetailDrawsItsThreeCharts()
        Dim spec As Form_Spec = OpenFor(Of Form_Spec)("NVA-300-4D", g_MainWin.Button_Detail)
        Try
            ' One series per test, named by its TestID, through the measured points.
            Assert.Equal("0;120 500;110 1000;95 1500;70 1900;40 2150;0", Points(spec.Chart_AirFlow.Series("2026111501")))
            Assert.Equal("0;66 500;72 1000;76 1500;80 1900;82 2150;83", Points(spec.Chart_Power.Series("2026111501")))
            ' Static efficiency at 1000 m³/h: 1000/3600 m³/s × 95 Pa / 76 W = 34.72 %.
            Assert.Equal(34.72, spec.Chart_Eff.Series("2026111501").Points(2).YValues(0), 2)
            Dim area As ChartArea = spec.Chart_AirFlow.ChartAreas(0)
            Assert.Equal({0.0, 2500.0, 0.0, 130.0}, {area.AxisX.Minimum, area.AxisX.Maximum, area.AxisY.Minimum, area.AxisY.Maximum})
            Assert.Equal(90.0, spec.Chart_Power.ChartAreas(0).AxisY.Maximum)
        Finally
            spec.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CurveAnalysisDrawsItsTabsAndATypedDutyPoint()
        Dim cur As Form_Curve = OpenFor(Of Form_Curve)("NVA-300-4D", g_MainWin.Button_Curve)
        Try
            Assert.Equal("0;120 500;110 1000;95 1500;70 1900;40 2150;0", Points(cur.Chart_AirFlow.Series("2026111501")))
            Assert.Equal("0;69.7 500;69 1000;68.7 1500;68.6 1900;68.8 2150;69.1", Points(cur.Chart_AcousticCurve.Series("2026111501")))
            Assert.Equal({60.0, 80.0}, {cur.Chart_AcousticCurve.ChartAreas(0).AxisY.Minimum, cur.Chart_AcousticCurve.ChartAreas(0).AxisY.Maximum})
            Assert.Equal(6, cur.Chart_Eff_T.Series("2026111501ErP2015_T").Points.Count)
            ' A duty point on the measured curve is its own operating point.
            cur.TextBox_Airflow.Text = "1000"
            cur.TextBox_StPressure.Text = "95"
            cur.Button_Go.PerformClick()
            Dim wp As DataPoint = cur.Chart_AirFlow.Series("WorkPoint_Airflow").Points.Last()
            Assert.Equal(1000, wp.XValue, 0)
            Assert.Equal(95, wp.YValues(0), 0)
            ' An AC fan shows the typed point with its pipe curve p = 95·(Q/1000)², drawn in 10 steps
            ' up to the top of the pressure axis: 130 Pa at 1000·√(130/95) = 1169.8 m³/h.
            Dim pipe As Series = cur.Chart_AirFlow.Series("PipeCurve")
            Assert.Equal(11, pipe.Points.Count)
            Assert.Equal(1169.8, pipe.Points(10).XValue, 1)
            Assert.Equal(130, pipe.Points(10).YValues(0), 6)
            ' The six charts are saved as PNG under the program's folder.
            cur.RadioButton_PNG.Checked = True
            AnswerMessage(Sub() cur.Button_SaveImg.PerformClick())
            For Each name As String In {"AirFlow", "Power", "EffS", "EffT", "Acoustic", "Octave"}
                Dim f As String = IO.Path.Combine(Application.StartupPath, "SavePic", "NVA-300-4D_" & name & ".png")
                Assert.True(IO.File.Exists(f), f)
                Using img As Drawing.Image = Drawing.Image.FromFile(f)
                    Assert.Equal(Drawing.Imaging.ImageFormat.Png.Guid, img.RawFormat.Guid)
                End Using
            Next
        Finally
            cur.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ProductDetailChartClickOpensTheCurves()
        Dim spec As Form_Spec = OpenFor(Of Form_Spec)("NVA-300-4D", g_MainWin.Button_Detail)
        Try
            Dim drawn As String = "", range As Double() = Nothing
            WhileShown(Of Form_Curve)(Sub() Raise(spec.Chart_Power, "OnClick", EventArgs.Empty),
                                      Sub(cur)
                                          drawn = Points(cur.Chart_Power.Series("2026111501"))
                                          Dim a As ChartArea = cur.Chart_Power.ChartAreas(0)
                                          range = {a.AxisX.Minimum, a.AxisX.Maximum, a.AxisY.Minimum, a.AxisY.Maximum}
                                      End Sub)
            ' The curves of the product's test at 1.2 kg/m³, the power axis rounded up from 83 W.
            Assert.Equal("0;66 500;72 1000;76 1500;80 1900;82 2150;83", drawn)
            Assert.Equal({0.0, 2500.0, 0.0, 90.0}, range)
        Finally
            spec.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ProductDetailDrawingClickOpensThePhoto()
        Dim spec As Form_Spec = OpenFor(Of Form_Spec)("NVA-300-4D", g_MainWin.Button_Detail)
        Try
            Dim size As Drawing.Size, title As String = ""
            WhileShown(Of Form_Photo)(Sub() Raise(spec.PictureBox_Drawing, "OnClick", EventArgs.Empty),
                                      Sub(photo)
                                          size = photo.PictureBox_Photo.Image.Size
                                          title = photo.Text
                                      End Sub)
            ' Drawing 1 of the shipped data is a 64 × 48 PNG (0x40 × 0x30 in its header).
            Assert.Equal(New Drawing.Size(64, 48), size)
            Assert.Equal(Class_LanguageString.LangConv("Main", "0104", "") & "NVA-300-4D", title)
        Finally
            spec.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CurveAnalysisDutyPointClickedOnTheChart()
        Dim cur As Form_Curve = OpenFor(Of Form_Curve)("NVP-400-EC", g_MainWin.Button_Curve)
        Try
            Dim area As ChartArea = cur.Chart_AirFlow.ChartAreas(0)
            Raise(cur.Chart_AirFlow, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1,
                  CInt(area.AxisX.ValueToPixelPosition(1000)), CInt(area.AxisY.ValueToPixelPosition(120)), 0))
            ' The click lands within a pixel of 1000 m³/h at 120 Pa, and that point is the duty point.
            Dim q As Double = Val(cur.TextBox_Airflow.Text), p As Double = Val(cur.TextBox_StPressure.Text)
            Assert.InRange(q, 990, 1010)
            Assert.InRange(p, 118, 122)
            Assert.Equal(q & ";" & p, Points(cur.Chart_AirFlow.Series("WorkPoint_Airflow")))
            ' Its system curve p = 120·(Q/1000)² meets the 10 V test curve at its point 2000 m³/h,
            ' 480 Pa, 464 W, so the fan runs at half its mean 2485 rpm: 1242 rpm, 464/8 = 58 W,
            ' (9.5 - 1.1)·0.5 + 1.1 = 5.3 V.
            Dim row As ListViewItem = cur.ListView_Parameters.Items(0)
            Assert.InRange(Val(row.SubItems(3).Text), 1230, 1255)
            Assert.InRange(Val(row.SubItems(2).Text), 57, 59)
            Assert.Equal("5.3", row.SubItems(9).Text)
            ' The curve at that speed: 600 Pa at no flow becomes a quarter, 150 Pa.
            Dim calc As Series = cur.Chart_AirFlow.Series("CalcCurve")
            Assert.Equal("0;150", Points(calc).Split(" "c)(0))
            Assert.Contains(q & ";" & p, Points(calc))
        Finally
            cur.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CurveAnalysisAltitudeCorrectionRedrawsTheCurves()
        Dim cur As Form_Curve = OpenFor(Of Form_Curve)("NVA-300-4D", g_MainWin.Button_Curve)
        Try
            cur.TextBox_Altitude.Text = "1000"
            cur.TextBox_Temperature.Text = "20"
            cur.RadioButton_Altitude.Checked = True
            ' 1.2 × 293.15/(273.15 + 20) × (1 - 1000/10000) = 1.08 kg/m³.
            Assert.Equal("1.08", cur.TextBox_Density.Text)
            cur.Button_UpdateDSP.PerformClick()
            ' Pressure and power × 1.08/1.2 = 0.9, whole numbers (85.5 and 74.7 round to 86 and 75).
            Assert.Equal("0;108 500;99 1000;86 1500;63 1900;36 2150;0", Points(cur.Chart_AirFlow.Series("2026111501")))
            Assert.Equal("0;59 500;65 1000;68 1500;72 1900;74 2150;75", Points(cur.Chart_Power.Series("2026111501")))
            Assert.EndsWith("=1.08kg/m³)", cur.Chart_AirFlow.Titles(0).Text)
            ' The axes keep the range they had at 1.2 kg/m³: they only ever widen.
            Dim area As ChartArea = cur.Chart_AirFlow.ChartAreas(0)
            Assert.Equal({0.0, 2500.0, 0.0, 130.0}, {area.AxisX.Minimum, area.AxisX.Maximum, area.AxisY.Minimum, area.AxisY.Maximum})
        Finally
            cur.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CurveAnalysisBackgroundColourChanged()
        Dim cur As Form_Curve = OpenFor(Of Form_Curve)("NVA-300-4D", g_MainWin.Button_Curve)
        Dim f As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Try
            ' The colour is picked in the colour dialog and confirmed with its OK button.
            WhileShown(Of Form)(Sub() cur.Button_SetBackColor.PerformClick(),
                                Sub(dlg)
                                    Dim field = Function(o As Object, n As String) o.GetType().GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(o)
                                    Dim colours As ColorDialog = field(dlg, "owner")
                                    colours.Color = Drawing.Color.LightYellow
                                    CType(field(colours, "okButton"), Button).PerformClick()
                                End Sub)
            cur.Chart_AirFlow.SaveImage(f, Drawing.Imaging.ImageFormat.Png)
            Using img As New Drawing.Bitmap(f)
                Assert.Equal(Drawing.Color.LightYellow.ToArgb(), img.GetPixel(1, 1).ToArgb())
            End Using
            Assert.Equal(Drawing.Color.White, cur.Chart_Power.BackColor)
        Finally
            cur.Close()
            IO.File.Delete(f)
        End Try
    End Sub

    <Fact>
    Public Sub CurveAnalysisOctaveBandsAtTheDutyPoint()
        Dim cur As Form_Curve = OpenFor(Of Form_Curve)("NVP-400-EC", g_MainWin.Button_Curve)
        Try
            cur.TextBox_Airflow.Text = "1000"
            cur.TextBox_StPressure.Text = "120"
            cur.Button_Go.PerformClick()
            ' 1000 m³/h at 120 Pa lies on the system curve of the test point 2000 m³/h at 480 Pa: half
            ' the speed, 1242 of 2485 rpm. Its inlet Lp 66.1 ... 57.1 dB + 7.98 dB (Q = 2 at 1 m) gives
            ' Lw 74.1 77.1 79.1 80.1 78.1 75.1 71.1 65.1; each band moves by 50·lg(1242/2485) = -15.06
            ' and a third of its step to the next band × 10·lg(1242/2485) = -3.01 (none at 63 Hz):
            ' 80.1 + (80.1 - 78.1)/3·3.01 - 15.06 = 67.0 at 500 Hz; LwA is their A-weighted sum.
            Dim octave As Series = cur.Chart_Octave.Series("WorkPoint_Octave")
            Assert.Equal("1;59 2;60 3;63 4;67 5;66.1 6;64.1 7;62.1 8;56.1 9;71", Points(octave))
            Assert.Equal({"63", "125", "250", "500", "1000", "2000", "4000", "8000", "LwA"}, octave.Points.Select(Function(x) x.AxisLabel))
            ' The total pressure adds the dynamic 4 Pa at 2000 m³/h × 0.5² = 1 Pa.
            Assert.EndsWith("(1000m³/h@Ptf=121Pa)", cur.Chart_Octave.Titles(0).Text)
        Finally
            cur.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CurveAnalysisErPTargets()
        Dim cur As Form_Curve = OpenFor(Of Form_Curve)("NVP-400-EC", g_MainWin.Button_Curve)
        Try
            ' A backward curved EC plug fan (type 6, no housing): 2015 target 4.56·ln(P/kW) - 10.5 + 62,
            ' 2020 with 64, static and total alike; at 406 W ln 0.406 = -0.9014, at 464 W ln 0.464 = -0.7679.
            Dim target As Series = cur.Chart_Eff_S.Series("2026111505ErP2015_S")
            Assert.False(target.Enabled)
            cur.CheckBox_ErP2015.Checked = True
            Assert.True(target.Enabled)
            Assert.Equal(47.39, target.Points(0).YValues(0), 2)
            Assert.Equal(48.0, target.Points(2).YValues(0), 2)
            Assert.Equal(47.39, cur.Chart_Eff_T.Series("2026111505ErP2015_T").Points(0).YValues(0), 2)
            Assert.Equal(49.39, cur.Chart_Eff_T.Series("2026111505ErP2020_T").Points(0).YValues(0), 2)
            Assert.Equal(2000, cur.Chart_Eff_T.Series("2026111505ErP2020_T").Points(2).XValue)
            Assert.Equal({0.0, 100.0}, {cur.Chart_Eff_T.ChartAreas(0).AxisY.Minimum, cur.Chart_Eff_T.ChartAreas(0).AxisY.Maximum})
        Finally
            cur.CheckBox_ErP2015.Checked = False
            cur.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CurveAnalysisPredictsASingleMeasuredInletPointBackToItsLevels()
        Dim cur As Form_Curve = OpenFor(Of Form_Curve)("NVP-400-EC", g_MainWin.Button_Curve)
        Try
            ' Only the point at 2000 m³/h keeps its inlet reading, so the curve is predicted from
            ' it; 7 blades at 2492 rpm pass at 291 Hz, so the 250 Hz band carries +3 dB both ways.
            Dim data() As Class_MZProduct.TestInfoData = Nothing
            g_MZFan.GetProductTestInfoData("NVP-400-EC", 6, data, "")
            For i As Integer = 0 To data(0).TestData.GetUpperBound(0)
                If i <> 2 Then data(0).TestData(i).Lp_In.LA = 0
            Next
            Dim measured As Class_Function.OctaveBand = data(0).TestData(2).Lp_In.L_Octave
            cur.AcousticDataCompletion(data)
            Dim predicted As Class_Function.OctaveBand = data(0).TestData(2).Lp_In.L_Octave
            Assert.Equal(measured.F125, predicted.F125, 0)
            Assert.Equal(measured.F250, predicted.F250, 0)
        Finally
            cur.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CurveAnalysisCorrectsOutletLevelsWithTheDefaultBackground()
        Dim cur As Form_Curve = OpenFor(Of Form_Curve)("NVP-400-EC", g_MainWin.Button_Curve)
        Try
            ' A test with outlet readings only and no measured background: 60 dB in every band,
            ' LpA 65 dB. The default background (45.9 dB at 63 Hz, LA 52.7 dB) is taken off, as for
            ' inlet readings: 10·lg(10^6.0 − 10^4.59) = 59.83 dB at 63 Hz.
            Dim data(0) As Class_MZProduct.TestInfoData
            ReDim data(0).TestData(0)
            Dim lp As Class_Function.OctaveBand_A
            lp.L_Octave.F63 = 60 : lp.L_Octave.F125 = 60 : lp.L_Octave.F250 = 60 : lp.L_Octave.F500 = 60
            lp.L_Octave.F1000 = 60 : lp.L_Octave.F2000 = 60 : lp.L_Octave.F4000 = 60 : lp.L_Octave.F8000 = 60
            lp.LA = 65
            data(0).TestData(0).Lp_Out = lp
            cur.AcousticDataCorrectionByBGNoise(data)
            Assert.Equal(59.83, data(0).TestData(0).Lp_Out.L_Octave.F63, 2)
            Assert.Equal(52.7, data(0).TestInfo.Lp_B.LA, 1)
        Finally
            cur.Close()
        End Try
    End Sub
End Class
