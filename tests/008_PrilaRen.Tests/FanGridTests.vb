Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports Xunit

''' <summary>
''' The fan grid sizing (Form_FanGrid) as a user reaches it from the main window's FanGrid menu, on
''' the shipped collection: its two EC plug fans NVP-400-EC (500 mm wide, 400 mm impeller) and
''' NVP-450-EC (560 mm, 450 mm), each with one test curve of six points. Expected values are worked
''' out from those points: the unit count is Int(duty air flow / one fan's air flow at the duty
''' pressure) + 1 plus the redundancy, the duty point is found where the system curve
''' p = p_duty·(Q/Q_duty)² crosses the grid's curve and scaled back by the fan laws (power with the
''' cube of the air flow ratio), SFP = power / air flow in kW/(m³/s), energy = power × hours / 1000.
''' </summary>
Public Class FanGridTests
    Implements IDisposable

    Private ReadOnly m_Grid As Form_FanGrid
    Private ReadOnly m_Messages As New List(Of String)
    Private ReadOnly m_Answer As New Timer With {.Interval = 100}
    ''' <summary>Puts the grid's inputs back as the test found them, radio buttons and check box first.</summary>
    Private ReadOnly m_Restore As New List(Of Action)

    Public Sub New()
        ProgramTests.Start()
        AddHandler m_Answer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        m_Messages.Add(ProgramTests.MessageText(f))
                        f.Close()
                    End If
                Next
            End Sub
        m_Answer.Start()
        Global.PrilaRen.My.MyProject.Forms.FanSelMain.MenuItem_FanGrid.PerformClick()
        m_Grid = g_FanGrid
        ' Another test may have left a sizing on screen: the start button then resets it.
        If m_Grid.Button_Start.Text <> Class_LanguageString.LangConv("Form_FanGrid", "2459", "") Then m_Grid.Button_Start.PerformClick()
        For Each r As RadioButton In {m_Grid.RadioButton_StandardDensity, m_Grid.RadioButton_SpecificDensity, m_Grid.RadioButton_Altitude}
            If r.Checked Then m_Restore.Add(Sub() r.Checked = True)
        Next
        Dim limit As Boolean = m_Grid.CheckBox_SpaceLimit.Checked, group As Boolean = m_Grid.CheckBox_SizeGroup.Checked
        m_Restore.Add(Sub() m_Grid.CheckBox_SpaceLimit.Checked = limit)
        m_Restore.Add(Sub() m_Grid.CheckBox_SizeGroup.Checked = group)
        For Each t As TextBox In {m_Grid.TextBox_Redundant, m_Grid.TextBox_Fixed, m_Grid.TextBox_Width, m_Grid.TextBox_Height, m_Grid.TextBox_Altitude,
                                  m_Grid.TextBox_suctionT, m_Grid.TextBox_AirDensity, m_Grid.TextBox_MinCD, m_Grid.TextBox_FanName, m_Grid.TextBox_MinCount, m_Grid.TextBox_MaxCount}
            Dim text As String = t.Text
            m_Restore.Add(Sub() t.Text = text)
        Next
        For r As Integer = 0 To 4
            For c As Integer = 1 To 3
                Dim row As Integer = r, col As Integer = c, value As Object = m_Grid.DGV_DPSet(c, r).Value
                m_Restore.Add(Sub() m_Grid.DGV_DPSet(col, row).Value = value)
            Next
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Grid.Button_Start.Text <> Class_LanguageString.LangConv("Form_FanGrid", "2459", "") Then m_Grid.Button_Start.PerformClick()
        For Each a As Action In m_Restore
            a()
        Next
        m_Answer.Stop()
        Global.PrilaRen.My.MyProject.Forms.FanSelMain.MenuItem_FanSel.PerformClick()
    End Sub

    ''' <summary>Types the duty points (air flow, static pressure, hours) into the grid's rows, the rest empty.</summary>
    Private Sub DutyPoints(ByVal ParamArray Points()() As String)
        For r As Integer = 0 To 4
            For c As Integer = 1 To 3
                m_Grid.DGV_DPSet(c, r).Value = If(r < Points.Length, Points(r)(c - 1), Nothing)
            Next
        Next
    End Sub

    ''' <summary>Starts the sizing and waits for its results or its message.</summary>
    Private Sub Size()
        m_Messages.Clear()
        m_Grid.Button_Start.PerformClick()
        ProgramTests.Pump(Function() Not m_Grid.BGW_GridCalc.IsBusy AndAlso (m_Grid.ListView_Result.Items.Count > 0 OrElse m_Messages.Count > 0))
    End Sub

    ''' <summary>8000 m³/h at 300 Pa for 4000 h at 1.2 kg/m³, no redundancy and no space limit.</summary>
    Private Sub SizeOneDutyPoint()
        m_Grid.RadioButton_StandardDensity.Checked = True
        m_Grid.TextBox_Redundant.Text = ""
        m_Grid.TextBox_Fixed.Text = ""
        m_Grid.CheckBox_SpaceLimit.Checked = False
        DutyPoints({"8000", "300", "4000"})
        Size()
    End Sub

    Private Function Column(ByVal List As ListView, ByVal Col As Integer) As String()
        Return List.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(Col).Text).ToArray()
    End Function

    Private Shared Function Points(ByVal s As Series) As String
        Return String.Join(" ", s.Points.Select(Function(p) p.XValue & ";" & p.YValues(0)))
    End Function

    <Fact>
    Public Sub StartButtonAndSortListShowAboveTheResultFilter()
        Dim s As SplitContainer = m_Grid.SplitContainer_Set
        For Each c As Control In {m_Grid.Button_Start, m_Grid.ComboBox_SortOption}
            Assert.Same(s.Panel1, s.GetChildAtPoint(s.PointToClient(c.PointToScreen(New Drawing.Point(c.Width \ 2, c.Height - 1)))))
        Next
    End Sub

    <Fact>
    Public Sub SizingTakesDutyPointsRedundancySpaceAndAirConditions()
        ' 1000 m above sea level at 20 °C: 1.2 × 293.15/293.15 × (1 − 1000/10000) = 1.08 kg/m³, so
        ' every pressure and power of the tests is taken × 0.9.
        m_Grid.TextBox_Altitude.Text = "1000"
        m_Grid.TextBox_suctionT.Text = "20"
        m_Grid.RadioButton_Altitude.Checked = True
        Assert.Equal("1.08", m_Grid.TextBox_AirDensity.Text)
        m_Grid.TextBox_Redundant.Text = "1"
        m_Grid.TextBox_Fixed.Text = ""
        m_Grid.CheckBox_SpaceLimit.Checked = True
        m_Grid.TextBox_Width.Text = "1000"
        m_Grid.TextBox_Height.Text = "2000"
        m_Grid.TextBox_MinCD.Text = "1.6"
        DutyPoints({"8000", "300", "4000"}, {"6000", "200", "2000"})
        Size()
        Assert.Empty(m_Messages)
        ' NVP-400-EC gives 3111 m³/h at 300 Pa (Lagrange through 153/315/432 Pa of its 0.9 curve):
        ' 3 units + 1 redundant = 4, at a 1.6 × 400 = 640 mm pitch; a 1000 mm wide space holds one
        ' column of Int((2000 − 500)/640 + 1) = 2 rows, too few. NVP-450-EC gives 5030 m³/h at
        ' 300 Pa and 5534 m³/h at 200 Pa: 2 units + 1 = 3, one column of Int((2000 − 560)/720 + 1)
        ' = 3 rows, each cell 1000 × 2000/3 = 667 mm.
        Assert.Equal({"NVP-450-EC"}, Column(m_Grid.ListView_Result, 1))
        Dim row As ListViewItem = m_Grid.ListView_Result.Items(0)
        Assert.Equal("3", row.SubItems(2).Text)
        Assert.Equal("1000×667", row.SubItems(11).Text)
        Assert.Equal("1000×2001", row.SubItems(12).Text)
        ' The 3-unit curve (0/4500/9000/13500/16500/18900 m³/h at 675/630/540/378/207/0 Pa) meets
        ' p = 300·(Q/8000)² at 10327.5 m³/h, where it takes 2839.3 W: × (8000/10327.5)³ = 1319.7 W,
        ' SFP 1.3197/(8000/3600) = 0.594, 1319.7 × 4000/1000 = 5279 kWh. The second point meets
        ' p = 200·(Q/6000)² at 9697.5 m³/h, 2819.1 W → 667.7 W, SFP 0.401, 1335 kWh; 6614 in all.
        Assert.Equal("6614", row.SubItems(3).Text)
        Assert.Equal({"1320", "668"}, Column(m_Grid.ListView_DPPara, 4))
        Assert.Equal({"0.594[SFP 2]", "0.401[SFP 1]"}, Column(m_Grid.ListView_DPPara, 9))
        Assert.Equal({"5279", "1335"}, Column(m_Grid.ListView_DPPara, 12))
        ' One fan's curve at 1.08 kg/m³, the grid of 3 and the grid with the redundant fan failed.
        Assert.Equal("0;675 1500;630 3000;540 4500;378 5500;207 6300;0", Points(m_Grid.Chart_Airflow.Series("One_Airflow2026111506")))
        Assert.Equal("0;675 4500;630 9000;540 13500;378 16500;207 18900;0", Points(m_Grid.Chart_Airflow.Series("Multi_Airflow2026111506")))
        Assert.Equal("0;675 3000;630 6000;540 9000;378 11000;207 12600;0", Points(m_Grid.Chart_Airflow.Series("Redundant_Airflow2026111506")))
        Assert.Equal("8000;300", Points(m_Grid.Chart_Airflow.Series("WorkPoint_AirFlow0")))
        Assert.Equal("6000;200", Points(m_Grid.Chart_Airflow.Series("WorkPoint_AirFlow1")))
        Assert.Equal(3, m_Grid.Panel_Illust.Controls.Count)
        Assert.EndsWith("(1000×2000) mm", m_Grid.Label_Illust.Text)
    End Sub

    <Fact>
    Public Sub EachFanIsCheckedAgainstTheWholeSpace()
        m_Grid.RadioButton_StandardDensity.Checked = True
        m_Grid.TextBox_Redundant.Text = ""
        m_Grid.TextBox_Fixed.Text = "3"
        m_Grid.CheckBox_SpaceLimit.Checked = True
        m_Grid.TextBox_Width.Text = "644"
        m_Grid.TextBox_Height.Text = "1849"
        m_Grid.TextBox_MinCD.Text = "1.4"
        DutyPoints({"8000", "300", "4000"})
        Size()
        ' NVP-400-EC: 3 rows of 644 × 616 (1848 high). NVP-450-EC: 3 × 630 × 630 = 1190700 mm²
        ' fits 644 × 1849 = 1190756 mm², not 644 × 1848.
        Assert.Equal({"NVP-400-EC", "NVP-450-EC"}, Column(m_Grid.ListView_Result, 1))
        Assert.Equal({"644×1848", "644×1848"}, Column(m_Grid.ListView_Result, 12))
    End Sub

    <Fact>
    Public Sub FilterNarrowsTheGridsByModelAndUnitCount()
        SizeOneDutyPoint()
        ' At 300 Pa NVP-400-EC gives 3322.6 m³/h (3 units, 4397 kWh), NVP-450-EC 5167.3 m³/h
        ' (2 units, 5669 kWh); the lower energy comes first.
        Assert.Equal({"NVP-400-EC", "NVP-450-EC"}, Column(m_Grid.ListView_Result, 1))
        Assert.Equal({"3", "2"}, Column(m_Grid.ListView_Result, 2))
        Assert.Equal({"4397", "5669"}, Column(m_Grid.ListView_Result, 3))
        m_Grid.TextBox_FanName.Text = "450"
        m_Grid.Button_ApplyFilter.PerformClick()
        Assert.Equal({"NVP-450-EC"}, Column(m_Grid.ListView_Result, 1))
        ' The first row left is drawn: 1417.2 W at 8000 m³/h.
        Assert.Equal({"1417"}, Column(m_Grid.ListView_DPPara, 4))
        m_Grid.TextBox_FanName.Text = ""
        m_Grid.TextBox_MinCount.Text = "3"
        m_Grid.Button_ApplyFilter.PerformClick()
        Assert.Equal({"NVP-400-EC"}, Column(m_Grid.ListView_Result, 1))
        m_Grid.TextBox_MinCount.Text = ""
        m_Grid.TextBox_MaxCount.Text = "1"
        m_Grid.Button_ApplyFilter.PerformClick()
        ProgramTests.Pump(Function() m_Messages.Count > 0)
        Assert.Equal(Class_LanguageString.LangConv("Form_FanGrid", "2477", ""), m_Messages.Single())
        Assert.Empty(m_Grid.ListView_Result.Items)
        m_Grid.Button_FilterReset.PerformClick()
        Assert.Equal({"NVP-400-EC", "NVP-450-EC"}, Column(m_Grid.ListView_Result, 1))
    End Sub

    <Fact>
    Public Sub SelectingARowDrawsItsCurvesLayoutAndOctaves()
        SizeOneDutyPoint()
        ' A click on the second row selects it alone.
        m_Grid.ListView_Result.Items(0).Selected = False
        m_Grid.ListView_Result.Items(1).Selected = True
        Application.DoEvents()
        ' NVP-450-EC × 2: the curve meets p = 300·(Q/8000)² at 9230 m³/h, 2176.6 W there, × (8000/9230)³
        ' = 1417.2 W, SFP 0.638, static efficiency 8000/3600 × 300/1417.2 = 47.04 %.
        Assert.Equal({"8000", "300", "4000", "1417"}, Enumerable.Range(1, 4).Select(Function(c) m_Grid.ListView_DPPara.Items(0).SubItems(c).Text))
        Assert.Equal("0.638[SFP 2]", m_Grid.ListView_DPPara.Items(0).SubItems(9).Text)
        Assert.Equal("0;750 1500;700 3000;600 4500;420 5500;230 6300;0", Points(m_Grid.Chart_Airflow.Series("One_Airflow2026111506")))
        Assert.Equal("0;750 3000;700 6000;600 9000;420 11000;230 12600;0", Points(m_Grid.Chart_Airflow.Series("Multi_Airflow2026111506")))
        Assert.Equal("0;1794 3000;1946 6000;2070 9000;2170 11000;2222 12600;2254", Points(m_Grid.Chart_Power.Series("Multi_Power2026111506")))
        Assert.Equal("8000;1417", Points(m_Grid.Chart_Power.Series("WorkPoint_Power0")))
        Assert.Equal("8000;47.04", Points(m_Grid.Chart_Eff_S.Series("WorkPoint_Eff_S0")))
        ' Octave bands at the duty point: 63 Hz sound power 71.1 dB + 8.0 (Lp at 1 m to Lw) along the
        ' curve, 78.0 dB at 9230 m³/h, and 50·log(2021/2331) = −3.1 dB for the lower speed.
        Dim octave As Series = m_Grid.Chart_Octave.Series("Working Point 1")
        Assert.Equal(9, octave.Points.Count)
        Assert.Equal(74.9, octave.Points(0).YValues(0), 1)
        ' Two units at a 1.6 × 450 = 720 mm pitch, one above the other.
        Assert.Equal("720×720", m_Grid.ListView_Result.Items(1).SubItems(11).Text)
        Assert.Equal(2, m_Grid.Panel_Illust.Controls.Count)
        Assert.EndsWith("(720×1440) mm", m_Grid.Label_Illust.Text)
    End Sub

    <Fact>
    Public Sub DoubleClickingARowShowsItsCurves()
        SizeOneDutyPoint()
        Dim shown As String = Nothing
        Dim before As List(Of Form_Spec) = Application.OpenForms.OfType(Of Form_Spec)().ToList()
        Dim look As New Timer With {.Interval = 100}
        AddHandler look.Tick, Sub()
                                  Dim spec As Form_Spec = Application.OpenForms.OfType(Of Form_Spec)().FirstOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
                                  If spec Is Nothing Then Return
                                  look.Stop()
                                  shown = Points(spec.Chart_AirFlow.Series("2026111505"))
                                  spec.Close()
                              End Sub
        look.Start()
        Try
            m_Grid.ListView_Result.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m_Grid.ListView_Result, {EventArgs.Empty})
        Finally
            look.Stop()
        End Try
        ' The first row's fan, NVP-400-EC, as tested.
        Assert.Equal("0;600 1000;560 2000;480 3000;350 4000;170 4600;0", shown)
    End Sub

    <Fact>
    Public Sub DutyPointsAreSavedToAndLoadedFromTheSettingsFile()
        Dim keep As String = File.ReadAllText(g_CFGFile)
        Try
            DutyPoints({"8000", "300", "4000"}, {"6000", "200", "2000"})
            m_Grid.TextBox_Altitude.Text = "1000"
            m_Grid.TextBox_suctionT.Text = "20"
            m_Grid.RadioButton_Altitude.Checked = True
            m_Grid.TextBox_Redundant.Text = "1"
            m_Grid.CheckBox_SpaceLimit.Checked = True
            m_Grid.TextBox_Width.Text = "1000"
            m_Grid.TextBox_Height.Text = "2000"
            m_Grid.Button_DPSave.PerformClick()
            Assert.Equal("6000", Class_Function.GetSettingStr("FANGRID", "AirFlow1", "", g_CFGFile))
            Assert.Equal("1.08", Class_Function.GetSettingStr("FANGRID", "Density", "", g_CFGFile))

            DutyPoints()
            m_Grid.RadioButton_StandardDensity.Checked = True
            m_Grid.TextBox_Redundant.Text = ""
            m_Grid.CheckBox_SpaceLimit.Checked = False
            m_Grid.Button_DPLoad.PerformClick()
            Assert.Equal({"8000", "300", "4000", "6000", "200", "2000", "", "", ""},
                         Enumerable.Range(0, 9).Select(Function(i) CStr(m_Grid.DGV_DPSet(i Mod 3 + 1, i \ 3).Value)))
            Assert.True(m_Grid.RadioButton_Altitude.Checked)
            Assert.Equal({"1000", "20", "1.08"}, {m_Grid.TextBox_Altitude.Text, m_Grid.TextBox_suctionT.Text, m_Grid.TextBox_AirDensity.Text})
            Assert.Equal("1", m_Grid.TextBox_Redundant.Text)
            Assert.True(m_Grid.CheckBox_SpaceLimit.Checked)
            Assert.Equal({"1000", "2000"}, {m_Grid.TextBox_Width.Text, m_Grid.TextBox_Height.Text})
        Finally
            File.WriteAllText(g_CFGFile, keep)
        End Try
    End Sub

    <Fact>
    Public Sub DutyPointsThatCannotBeMetOrOverrunTheYearAreRefused()
        m_Grid.RadioButton_StandardDensity.Checked = True
        m_Grid.TextBox_Redundant.Text = ""
        m_Grid.CheckBox_SpaceLimit.Checked = False
        ' 4000 + 5000 h is more than the 8760 h of a year.
        DutyPoints({"8000", "300", "4000"}, {"6000", "200", "5000"})
        Size()
        Assert.Equal(Class_LanguageString.LangConv("Form_FanGrid", "2471", ""), m_Messages.Single())
        Assert.Equal(Class_LanguageString.LangConv("Form_FanGrid", "2459", ""), m_Grid.Button_Start.Text)
        ' 800 Pa is above both fans' shut-off pressures (600 and 750 Pa).
        DutyPoints({"8000", "800", "4000"})
        Size()
        Assert.Equal(Class_LanguageString.LangConv("Form_FanGrid", "2474", ""), m_Messages.Single())
        Assert.Empty(m_Grid.ListView_Result.Items)
    End Sub
End Class
