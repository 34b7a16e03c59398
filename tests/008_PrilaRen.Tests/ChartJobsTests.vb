Imports System.Windows.Forms.DataVisualization.Charting
Imports Xunit

''' <summary>
''' The chart screens of issue 15 as a user reaches them from the fan selection window: the product
''' detail (Form_Spec) and the curve analysis (Form_Curve), checked on what their charts drew.
''' </summary>
Public Class ChartJobsTests

    ''' <summary>Searches the model by name, selects it and clicks Button, then waits for the form of type T.</summary>
    Private Shared Function OpenFor(Of T As Form)(ByVal Model As String, ByVal Button As Button) As T
        ProgramTests.Start()
        g_MainWin.TextBox_ProductName.Text = ""
        g_MainWin.TextBox_ProductName.Text = Model
        ProgramTests.Query(g_MainWin.Button_NameSearch)
        g_MainWin.ListView_result.Items(0).Selected = True
        Button.PerformClick()
        ProgramTests.Pump(Function() Not g_MainWin.BGW_ReadData.IsBusy AndAlso Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible))
        Dim shown As T = Application.OpenForms.OfType(Of T)().Last()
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
End Class
