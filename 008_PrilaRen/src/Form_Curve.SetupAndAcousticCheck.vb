' Builds the curve window's working test data and corrects its acoustic levels before any chart is
' drawn. The constructor copies the incoming test groups, sorts them, and keeps a snapshot of the
' sorted but uncorrected data. It then subtracts the auxiliary-fan offset, corrects for background
' noise, derives sound power from sound pressure, completes the acoustic data and rescales for air
' density, in that order, with each step reading the previous one's output in m_TestInfoData.
' Chart setup and the calculated curve come after the data is final, and the ErP check boxes are
' then enabled or disabled from the product's slash-separated values.
Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form

#Region "constructor"
    ''' <summary>
    ''' Each step below changes m_TestInfoData in place, so reordering them changes the results. For
    ''' example, converting to sound power before the background correction would base Lw on
    ''' uncorrected pressure levels.
    ''' </summary>
    Public Sub New(ByVal FanInfo As ProductExtendInfo, ByVal TestInfoData() As TestInfoData, ByVal AirDensity As Double)
        Dim i As Integer
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        '--ini the BGNoise
        m_DefaultBGLp.L_Octave.F63 = 45.9
        ' These defaults, together with F63 set just above, are copied into any test group whose
        ' own background LA is 0 when AcousticDataCorrectionByBGNoise reaches one of its measured
        ' points.
        m_DefaultBGLp.L_Octave.F125 = 49.3
        m_DefaultBGLp.L_Octave.F250 = 50.5
        m_DefaultBGLp.L_Octave.F500 = 48.3
        m_DefaultBGLp.L_Octave.F1000 = 48.0
        m_DefaultBGLp.L_Octave.F2000 = 46.7
        m_DefaultBGLp.L_Octave.F4000 = 39.7
        m_DefaultBGLp.L_Octave.F8000 = 31.2
        m_DefaultBGLp.LA = 52.7
        '--input parameters
        m_FanInfo = FanInfo

        ' Each input group is copied one by one with TestInfoDataCopy into a working array with
        ' the same bounds, and everything below works on m_TestInfoData.
        ReDim m_TestInfoData(TestInfoData.GetUpperBound(0))
        For i = 0 To TestInfoData.GetUpperBound(0)
            TestInfoDataCopy(TestInfoData(i), m_TestInfoData(i))
        Next
        ' Length is the upper bound plus one, e.g. an array with upper bound 2 gives a count of 3.
        m_TestInfoCount = TestInfoData.Length
        '-- arrange the testdata
        TestDataArrange()

        '--update the OriginData
        ReDim m_OriginData(m_TestInfoData.GetUpperBound(0))

        '--keep the dat before doing acoustic corrections
        For i = 0 To m_TestInfoData.GetUpperBound(0)
            ' The snapshot is taken after TestDataArrange, so m_OriginData shares the sorted order
            ' of m_TestInfoData but keeps the levels from before the auxiliary-fan and background
            ' corrections.
            TestInfoDataCopy(m_TestInfoData(i), m_OriginData(i))
        Next

        ' Runs once on the working data. Each call subtracts the auxiliary-fan offset again and
        ' reapplies the background correction, so a second call would correct twice.
        AcousticDataCorrectionByBGNoise(m_TestInfoData)

        ' Reads the corrected pressure levels produced just above; ProductType selects the
        ' directivity factor that is passed to LP2LW.
        LwDataFill(m_TestInfoData, m_FanInfo.BaseInfo.ProductType)
        Me.Label_AcousticHint.Text = ""
        AcousticDataCompletion(Me.m_TestInfoData)

        '--update fan performance by density if the input density is not zero
        m_AirDensity = AirDensity
        TestDataUpdateAsDensity(m_AirDensity)

        ' The chart areas are set up only after the test data has been through every sorting,
        ' correction and density step above.
        ChartInitial_AirFlow()
        ChartInitial_Power()
        ChartInitial_Efficiency_S()
        ChartInitial_Efficiency_T()
        ChartInitial_Acoustic()
        ChartInitial_Octave()

        Me.InitialCalcCurve()

        Me.CheckBox_MajorGrid.Checked = True
        Me.RadioButton_InPic.Checked = True


        '判断此产品是否适用于欧盟法规条款。
        'Designed for high temperature operating fans,category 4, use at air 
        'temperatures greater than 100°C it should be in compliance with 
        'Ecodesign Regulation (EU) 327/2011 regardless of its size.
        Dim bHighTemperature As Boolean = False
        Dim TmpStr() As String
        ' Each slash-separated part of BaseInfo.Power goes through CInt, so a part that isn't
        ' numeric raises an exception here. The loop stops at the first part above 125, e.g.
        ' "90/130" sets bHighTemperature at the second part.
        TmpStr = Split(m_FanInfo.BaseInfo.Power, "/")
        For i = 0 To TmpStr.GetUpperBound(0)
            If CInt(TmpStr(i)) > 125 Then
                bHighTemperature = True
                Exit For
            End If
        Next
        ' If no part exceeds 125, both ErP check boxes are disabled and "(N/A)" is appended to the
        ' caption each one has at this point.
        If bHighTemperature = False Then
            '如果参数衣温度传送不是HighTemperature,就不参照ErP2015，ErP2020数据
            Me.CheckBox_ErP2015.Enabled = False
            Me.CheckBox_ErP2020.Enabled = False
            Me.CheckBox_ErP2015.Text = Me.CheckBox_ErP2015.Text + "(N/A)"
            Me.CheckBox_ErP2020.Text = Me.CheckBox_ErP2020.Text + "(N/A)"
        End If

    End Sub
#End Region

#Region "Form Parameters"
#End Region

#Region "general"
    ''' <summary>
    ''' Field initializers run before the constructor body, which replaces this instance with the
    ''' FanInfo argument.
    ''' </summary>
    Private m_FanInfo As ProductExtendInfo = New ProductExtendInfo
    Private m_NoiseType As Integer = 1  '1:Lw 2:Lp
    ''' <summary>
    ''' Read when the form is created from the OPTIONS section of the configuration file, with a
    ''' default of "1". Val turns a non-numeric setting into 0, and subtracting 0 leaves
    ''' auxiliary-fan levels unchanged.
    ''' </summary>
    Private m_AuxFanCorrection As Double = Val(GetSettingStr("OPTIONS", "AuxFan", "1", g_CFGFile))

    Private m_CurrentDPPara As Class_Function.TechParas = New TechParas


    ''' <summary>
    ''' Set by the constructor to the number of incoming test groups.
    ''' </summary>
    Private m_TestInfoCount As Integer = 0
#End Region

#Region "Curve Chart"
    '-- 声明 airflow-related 区域

#Region "airflow chart data"
    ''' <summary>
    ''' The names given here are the values a series' ChartArea property must match for the series
    ''' to be drawn in that area.
    ''' </summary>
    Private m_ChartArea_Airflow As New System.Windows.Forms.DataVisualization.Charting.ChartArea("AirFlow")
    Private m_ChartArea_Power As New System.Windows.Forms.DataVisualization.Charting.ChartArea("Power")
    Private m_ChartArea_Eff_S As New System.Windows.Forms.DataVisualization.Charting.ChartArea("Eff_S")
    Private m_ChartArea_Eff_T As New System.Windows.Forms.DataVisualization.Charting.ChartArea("Eff_T")
    Private m_ChartArea_Acoustic As New System.Windows.Forms.DataVisualization.Charting.ChartArea("Acoustic")
    Private m_ChartArea_Octave As New System.Windows.Forms.DataVisualization.Charting.ChartArea("Octave")

    ''PipeCurve
    Private m_PipeCurve As New System.Windows.Forms.DataVisualization.Charting.Series("PipeCurve")
    ''WorkPoint
    Private m_WorkPoint_Airflow As New System.Windows.Forms.DataVisualization.Charting.Series("WorkPoint_Airflow")
    Private m_WorkPoint_Power As New System.Windows.Forms.DataVisualization.Charting.Series("WorkPoint_Power")
    Private m_WorkPoint_Eff_S As New System.Windows.Forms.DataVisualization.Charting.Series("WorkPoint_Eff_S")
    Private m_WorkPoint_Eff_T As New System.Windows.Forms.DataVisualization.Charting.Series("WorkPoint_Eff_T")
    Private m_WorkPoint_Acoustic As New System.Windows.Forms.DataVisualization.Charting.Series("WorkPoint_Acoustic")
    Private m_WorkPoint_Octave As New System.Windows.Forms.DataVisualization.Charting.Series("WorkPoint_Octave")
    ''曲线数据透视框,（直线和箱子，显示测试数据）
    Private m_RangeBox As New System.Windows.Forms.DataVisualization.Charting.Series("RangeBox_AirFlow")
    'the calc curve
    Private m_CalcCurve As New System.Windows.Forms.DataVisualization.Charting.Series("CalcCurve")
    'the intersection between calc curve with the pipeline 
    Private m_Intersection As New System.Windows.Forms.DataVisualization.Charting.Series("Intersection")
    Private m_AxisXMin As Integer = 200000

#End Region

#End Region

#Region "UI"
    ''' <summary>
    ''' Fills every caption from the language table through LangConv, keyed by form name and text
    ''' id. The density group and its two radio buttons take their captions from the "Main" section
    ''' instead of "Form_Curve".
    ''' </summary>
    Private Sub SetUI()
        ' ProductID is zero-padded to six digits, e.g. 42 becomes "000042".
        Me.Text = Class_LanguageString.LangConv("Form_Curve", "1101", "") & "--" & m_FanInfo.BaseInfo.ProductName & "【ProductID=" & Format(m_FanInfo.BaseInfo.ProductID, "000000") & "】"
        Me.CheckBox_MajorGrid.Text = Class_LanguageString.LangConv("Form_Curve", "1102", "")
        Me.CheckBox_MinorGrid.Text = Class_LanguageString.LangConv("Form_Curve", "1103", "")
        Me.CheckBox_AutojustX.Text = Class_LanguageString.LangConv("Form_Curve", "1139", "")
        Me.CheckBox_Data.Text = Class_LanguageString.LangConv("Form_Curve", "1104", "")
        Me.CheckBox_Power_EFFLengend.Text = Class_LanguageString.LangConv("Form_Curve", "1105", "")
        Me.GroupBox_Legend.Text = Class_LanguageString.LangConv("Form_Curve", "1106", "")
        Me.RadioButton_Top.Text = Class_LanguageString.LangConv("Form_Curve", "1107", "")
        Me.RadioButton_Bottom.Text = Class_LanguageString.LangConv("Form_Curve", "1108", "")
        Me.RadioButton_Left.Text = Class_LanguageString.LangConv("Form_Curve", "1109", "")
        Me.RadioButton_Right.Text = Class_LanguageString.LangConv("Form_Curve", "1110", "")
        Me.RadioButton_InPic.Text = Class_LanguageString.LangConv("Form_Curve", "1111", "")
        Me.RadioButton_None.Text = Class_LanguageString.LangConv("Form_Curve", "1112", "")
        Me.Button_SetBackColor.Text = Class_LanguageString.LangConv("Form_Curve", "1113", "")
        Me.Button_SaveImg.Text = Class_LanguageString.LangConv("Form_Curve", "1114", "")
        Me.Button_OK.Text = Class_LanguageString.LangConv("Form_Curve", "1115", "")
        Me.GroupBox_AcousticMode.Text = Class_LanguageString.LangConv("Form_Curve", "1163", "")
        Me.RadioButton_SoundPowerMode.Text = Class_LanguageString.LangConv("Form_Curve", "1164", "")
        Me.RadioButton_SoundPressureMode.Text = Class_LanguageString.LangConv("Form_Curve", "1165", "")
        Me.ToolTip1.SetToolTip(Me.RadioButton_SoundPressureMode, Class_LanguageString.LangConv("Form_Curve", "1166", ""))
        Me.Label_WorkPoint.Text = Class_LanguageString.LangConv("Form_Curve", "1135", "")
        Me.Label_AirFlow.Text = Class_LanguageString.LangConv("Form_Curve", "1136", "")
        Me.Label_StPressure.Text = Class_LanguageString.LangConv("Form_Curve", "1137", "")
        Me.GroupBox_density.Text = Class_LanguageString.LangConv("Main", "0164", "")
        Me.RadioButton_Density.Text = Class_LanguageString.LangConv("Main", "0165", "")
        Me.RadioButton_Altitude.Text = Class_LanguageString.LangConv("Main", "0166", "")
        Me.Button_UpdateDSP.Text = Class_LanguageString.LangConv("Form_Curve", "1155", "")
        Me.TabPage_Curve.Text = Class_LanguageString.LangConv("Form_Curve", "1129", "")
        Me.TabPage_TestData.Text = Class_LanguageString.LangConv("Form_Curve", "1130", "")
        Me.Label_TestInfo.Text = Class_LanguageString.LangConv("Form_Curve", "1131", "")
        Me.Label_TestData.Text = Class_LanguageString.LangConv("Form_Curve", "1132", "")
        Me.TabPage_Static.Text = Class_LanguageString.LangConv("Form_Curve", "1140", "")
        Me.TabPage_Total.Text = Class_LanguageString.LangConv("Form_Curve", "1141", "")
        Me.TabPage_AcousticCurve.Text = Class_LanguageString.LangConv("Form_Curve", "1161", "")
        Me.TabPage_Octave.Text = Class_LanguageString.LangConv("Form_Curve", "1162", "")
        Me.Label_TestData.ForeColor = Color.HotPink
        Me.Label_Parameters.Text = Class_LanguageString.LangConv("Form_Curve", "1151", "")
        SetParameterColumns()
    End Sub

    ''' <summary>
    ''' The columns are cleared first so that calling this again rebuilds the list instead of
    ''' appending a second set of columns.
    ''' </summary>
    Private Sub SetParameterColumns()
        Me.ListView_Parameters.View = View.Details
        Me.ListView_Parameters.GridLines = True
        Me.ListView_Parameters.Columns.Clear()
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1142", ""), 40, HorizontalAlignment.Center)
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1143", ""), 140, HorizontalAlignment.Center)
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1144", ""), 60, HorizontalAlignment.Center)
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1145", ""), 100, HorizontalAlignment.Center)
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1146", ""), 90, HorizontalAlignment.Center)
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1147", ""), 60, HorizontalAlignment.Center)
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1148", ""), 60, HorizontalAlignment.Center)
        ' Columns appear in the order of these calls, not in numeric id order, so id 1150 comes
        ' before 1149.
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1150", ""), 70, HorizontalAlignment.Center)
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1149", ""), 70, HorizontalAlignment.Center)
        Me.ListView_Parameters.Columns.Add(Class_LanguageString.LangConv("Form_Curve", "1153", ""), 70, HorizontalAlignment.Center)
        ' HeaderSize resizing replaces the widths given above with the width of each header's
        ' text.
        Me.ListView_Parameters.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        Me.ListView_Parameters.Refresh()
    End Sub
#End Region

#Region "test data"
    ''' <summary>
    ''' Sorts the groups in place and then sorts each group's test points, using bubble sorts that
    ''' stop early. AC motors order groups by frequency, highest first, and then by voltage, highest
    ''' first; other motors order groups by the value in Connection, highest first. Every comparison
    ''' goes through Val, so leading digits decide, e.g. "50Hz" compares as 50.
    ''' </summary>
    Private Sub TestDataArrange()
        Dim bSwapped As Boolean
        Dim TmpInfoData As TestInfoData
        Dim TmpData As TestData
        Dim i, j, k As Integer

        ' For non-AC motors, each Connection value is checked first. A value that is neither
        ' numeric nor starts with a nonzero number (e.g. "" or "V10") shows an error and returns
        ' before any sorting, and the constructor then continues with the groups and points in
        ' input order.
        If m_FanInfo.BaseInfo.Motortype <> "AC" Then
            For i = 0 To m_TestInfoData.GetUpperBound(0)
                If Not IsNumeric(m_TestInfoData(i).TestInfo.Connection) And Val(m_TestInfoData(i).TestInfo.Connection) = 0 Then
                    MsgBox("Control voltage set incorrect!", MsgBoxStyle.Critical)
                    Return
                End If
            Next
        End If

        '--sort the test groups
        If m_FanInfo.BaseInfo.Motortype = "AC" Then
            ' Each pass moves the lowest-ranked group to the end, so the inner range shrinks by
            ' one per pass. Example: groups 50 Hz/400 V, 60 Hz/230 V, 60 Hz/400 V end up as
            ' 60/400, 60/230, 50/400.
            For i = 1 To m_TestInfoData.GetUpperBound(0)
                bSwapped = False
                For j = 0 To m_TestInfoData.GetUpperBound(0) - i
                    If Val(m_TestInfoData(j).TestInfo.Frequency) < Val(m_TestInfoData(j + 1).TestInfo.Frequency) Then
                        TmpInfoData = m_TestInfoData(j)
                        m_TestInfoData(j) = m_TestInfoData(j + 1)
                        m_TestInfoData(j + 1) = TmpInfoData
                        bSwapped = True
                    ElseIf Val(m_TestInfoData(j).TestInfo.Frequency) = Val(m_TestInfoData(j + 1).TestInfo.Frequency) AndAlso Val(m_TestInfoData(j).TestInfo.Voltage) < Val(m_TestInfoData(j + 1).TestInfo.Voltage) Then
                        TmpInfoData = m_TestInfoData(j)
                        m_TestInfoData(j) = m_TestInfoData(j + 1)
                        m_TestInfoData(j + 1) = TmpInfoData
                        bSwapped = True
                    End If
                Next
                ' A pass with no swap means the array is already in order, so the remaining passes
                ' are skipped; the same early exit is used in the other two sorts.
                If Not bSwapped Then
                    Exit For
                End If
            Next
        Else
            ' Swaps happen only on a strict less-than, so groups with equal Connection values keep
            ' their relative input order.
            For i = 1 To m_TestInfoData.GetUpperBound(0)
                bSwapped = False
                For j = 0 To m_TestInfoData.GetUpperBound(0) - i
                    If Val(m_TestInfoData(j).TestInfo.Connection) < Val(m_TestInfoData(j + 1).TestInfo.Connection) Then
                        TmpInfoData = m_TestInfoData(j)
                        m_TestInfoData(j) = m_TestInfoData(j + 1)
                        m_TestInfoData(j + 1) = TmpInfoData
                        bSwapped = True
                    End If
                Next
                If Not bSwapped Then
                    Exit For
                End If
            Next
        End If

        '--sort the test points of each group by airflow
        For k = 0 To m_TestInfoData.GetUpperBound(0)
            ' Points within each group are sorted ascending by airflow, unlike the descending
            ' group order. A group with one point has upper bound 0 and no points has -1, and in
            ' both cases the loops do not run.
            For i = 1 To m_TestInfoData(k).TestData.GetUpperBound(0)
                bSwapped = False
                For j = 0 To m_TestInfoData(k).TestData.GetUpperBound(0) - i
                    If Val(m_TestInfoData(k).TestData(j).AirFlow) > Val(m_TestInfoData(k).TestData(j + 1).AirFlow) Then
                        TmpData = m_TestInfoData(k).TestData(j)
                        m_TestInfoData(k).TestData(j) = m_TestInfoData(k).TestData(j + 1)
                        m_TestInfoData(k).TestData(j + 1) = TmpData
                        bSwapped = True
                    End If
                Next
                If Not bSwapped Then
                    Exit For
                End If
            Next
        Next
    End Sub
#End Region

#Region "acoustic"
    ''' <summary>
    ''' Rewrites the pressure levels of each test point that has a positive inlet or outlet LA; a
    ''' side with LA of 0 or below is left untouched. For each measured side, it first subtracts
    ''' m_AuxFanCorrection from every band and from LA when AuxFan is 1. It then replaces the level
    ''' with the result of BGOctaveCorrection applied against the group's background Lp_B.
    ''' </summary>
    Public Sub AcousticDataCorrectionByBGNoise(ByRef TestInfoData() As TestInfoData)
        Dim i, j As Integer
        For i = 0 To TestInfoData.GetUpperBound(0)
            For j = 0 To TestInfoData(i).TestData.GetUpperBound(0)
                If TestInfoData(i).TestData(j).Lp_In.LA > 0 Then
                    ' Example with the default setting of 1: an inlet F63 of 60.0 and an LA of
                    ' 65.0 become 59.0 and 64.0 before the background step.
                    If TestInfoData(i).TestData(j).AuxFan = 1 Then
                        With TestInfoData(i).TestData(j)
                            .Lp_In.L_Octave.F63 = .Lp_In.L_Octave.F63 - m_AuxFanCorrection
                            .Lp_In.L_Octave.F125 = .Lp_In.L_Octave.F125 - m_AuxFanCorrection
                            .Lp_In.L_Octave.F250 = .Lp_In.L_Octave.F250 - m_AuxFanCorrection
                            .Lp_In.L_Octave.F500 = .Lp_In.L_Octave.F500 - m_AuxFanCorrection
                            .Lp_In.L_Octave.F1000 = .Lp_In.L_Octave.F1000 - m_AuxFanCorrection
                            .Lp_In.L_Octave.F2000 = .Lp_In.L_Octave.F2000 - m_AuxFanCorrection
                            .Lp_In.L_Octave.F4000 = .Lp_In.L_Octave.F4000 - m_AuxFanCorrection
                            .Lp_In.L_Octave.F8000 = .Lp_In.L_Octave.F8000 - m_AuxFanCorrection
                            .Lp_In.LA = .Lp_In.LA - m_AuxFanCorrection
                        End With
                    End If
                    '--use the default background noise if none was measured
                    If TestInfoData(i).TestInfo.Lp_B.LA = 0 Then
                        ' The default is written into the group's own TestInfo, so later points of
                        ' the same group find Lp_B.LA nonzero and reuse it. A group with no
                        ' positive level on either side keeps Lp_B.LA at 0.
                        TestInfoData(i).TestInfo.Lp_B.L_Octave.F63 = m_DefaultBGLp.L_Octave.F63
                        TestInfoData(i).TestInfo.Lp_B.L_Octave.F125 = m_DefaultBGLp.L_Octave.F125
                        TestInfoData(i).TestInfo.Lp_B.L_Octave.F250 = m_DefaultBGLp.L_Octave.F250
                        TestInfoData(i).TestInfo.Lp_B.L_Octave.F500 = m_DefaultBGLp.L_Octave.F500
                        TestInfoData(i).TestInfo.Lp_B.L_Octave.F1000 = m_DefaultBGLp.L_Octave.F1000
                        TestInfoData(i).TestInfo.Lp_B.L_Octave.F2000 = m_DefaultBGLp.L_Octave.F2000
                        TestInfoData(i).TestInfo.Lp_B.L_Octave.F4000 = m_DefaultBGLp.L_Octave.F4000
                        TestInfoData(i).TestInfo.Lp_B.L_Octave.F8000 = m_DefaultBGLp.L_Octave.F8000
                        TestInfoData(i).TestInfo.Lp_B.LA = m_DefaultBGLp.LA
                    End If
                    ' The corrected level replaces Lp_In, so LwDataFill later converts
                    ' background-corrected levels rather than the raw ones.
                    TestInfoData(i).TestData(j).Lp_In = BGOctaveCorrection(TestInfoData(i).TestData(j).Lp_In, TestInfoData(i).TestInfo.Lp_B)
                End If
                If TestInfoData(i).TestData(j).Lp_Out.LA > 0 Then
                    If TestInfoData(i).TestData(j).AuxFan = 1 Then
                        With TestInfoData(i).TestData(j)
                            .Lp_Out.L_Octave.F63 = .Lp_Out.L_Octave.F63 - m_AuxFanCorrection
                            .Lp_Out.L_Octave.F125 = .Lp_Out.L_Octave.F125 - m_AuxFanCorrection
                            .Lp_Out.L_Octave.F250 = .Lp_Out.L_Octave.F250 - m_AuxFanCorrection
                            .Lp_Out.L_Octave.F500 = .Lp_Out.L_Octave.F500 - m_AuxFanCorrection
                            .Lp_Out.L_Octave.F1000 = .Lp_Out.L_Octave.F1000 - m_AuxFanCorrection
                            .Lp_Out.L_Octave.F2000 = .Lp_Out.L_Octave.F2000 - m_AuxFanCorrection
                            .Lp_Out.L_Octave.F4000 = .Lp_Out.L_Octave.F4000 - m_AuxFanCorrection
                            .Lp_Out.L_Octave.F8000 = .Lp_Out.L_Octave.F8000 - m_AuxFanCorrection
                            .Lp_Out.LA = .Lp_Out.LA - m_AuxFanCorrection
                        End With
                    End If
                    ' Outlet levels get background correction only when Lp_B.LA is above 0. When
                    ' no background was measured, the defaults are filled in first, as for inlet
                    ' levels.
                    If TestInfoData(i).TestInfo.Lp_B.LA = 0 Then
                        TestInfoData(i).TestInfo.Lp_B = m_DefaultBGLp
                    End If
                    ' After a default fill, LA is 52.7, so this check skips the outlet correction
                    ' only when the group's background LA was already below 0; the inlet side
                    ' above has no such check.
                    If TestInfoData(i).TestInfo.Lp_B.LA > 0 Then
                        TestInfoData(i).TestData(j).Lp_Out = BGOctaveCorrection(TestInfoData(i).TestData(j).Lp_Out, TestInfoData(i).TestInfo.Lp_B)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shared, so it depends only on its arguments. For each point with a positive inlet or outlet
    ''' LA, it overwrites the matching Lw_In or Lw_Out bands and LA with LP2LW of the pressure
    ''' level, passing 1 and the directivity factor. A side with LA of 0 or below keeps whatever Lw
    ''' values it already had.
    ''' </summary>
    Public Shared Sub LwDataFill(ByRef TestInfoData() As TestInfoData, ByVal FanType As Integer)
        ' The initial 1 is always replaced: types 4 and 5 use 4, and types 2, 6, 7, 8 and every
        ' other type use 2. Example: ProductType 5 gives LP2LW(level, 1, 4).
        Dim DirFactor As Integer = 1
        Select Case FanType
            Case 2, 6, 7, 8
                DirFactor = 2
            Case 4, 5
                DirFactor = 4
            Case Else
                DirFactor = 2
        End Select

        Dim i, j As Integer
        For i = 0 To TestInfoData.GetUpperBound(0)
            For j = 0 To TestInfoData(i).TestData.GetUpperBound(0)
                If TestInfoData(i).TestData(j).Lp_In.LA > 0 Then
                    TestInfoData(i).TestData(j).Lw_In.L_Octave.F63 = LP2LW(TestInfoData(i).TestData(j).Lp_In.L_Octave.F63, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_In.L_Octave.F125 = LP2LW(TestInfoData(i).TestData(j).Lp_In.L_Octave.F125, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_In.L_Octave.F250 = LP2LW(TestInfoData(i).TestData(j).Lp_In.L_Octave.F250, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_In.L_Octave.F500 = LP2LW(TestInfoData(i).TestData(j).Lp_In.L_Octave.F500, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_In.L_Octave.F1000 = LP2LW(TestInfoData(i).TestData(j).Lp_In.L_Octave.F1000, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_In.L_Octave.F2000 = LP2LW(TestInfoData(i).TestData(j).Lp_In.L_Octave.F2000, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_In.L_Octave.F4000 = LP2LW(TestInfoData(i).TestData(j).Lp_In.L_Octave.F4000, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_In.L_Octave.F8000 = LP2LW(TestInfoData(i).TestData(j).Lp_In.L_Octave.F8000, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_In.LA = LP2LW(TestInfoData(i).TestData(j).Lp_In.LA, 1, DirFactor)
                End If
                If TestInfoData(i).TestData(j).Lp_Out.LA > 0 Then
                    TestInfoData(i).TestData(j).Lw_Out.L_Octave.F63 = LP2LW(TestInfoData(i).TestData(j).Lp_Out.L_Octave.F63, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_Out.L_Octave.F125 = LP2LW(TestInfoData(i).TestData(j).Lp_Out.L_Octave.F125, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_Out.L_Octave.F250 = LP2LW(TestInfoData(i).TestData(j).Lp_Out.L_Octave.F250, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_Out.L_Octave.F500 = LP2LW(TestInfoData(i).TestData(j).Lp_Out.L_Octave.F500, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_Out.L_Octave.F1000 = LP2LW(TestInfoData(i).TestData(j).Lp_Out.L_Octave.F1000, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_Out.L_Octave.F2000 = LP2LW(TestInfoData(i).TestData(j).Lp_Out.L_Octave.F2000, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_Out.L_Octave.F4000 = LP2LW(TestInfoData(i).TestData(j).Lp_Out.L_Octave.F4000, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_Out.L_Octave.F8000 = LP2LW(TestInfoData(i).TestData(j).Lp_Out.L_Octave.F8000, 1, DirFactor)
                    TestInfoData(i).TestData(j).Lw_Out.LA = LP2LW(TestInfoData(i).TestData(j).Lp_Out.LA, 1, DirFactor)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first point whose inlet or outlet LA is positive, so a single measured
    ''' level anywhere is enough. An empty array, groups with no points, or only zero and negative
    ''' levels all give False.
    ''' </summary>
    Private Function AcousticDataCheck(ByVal MeasureData() As TestInfoData) As Boolean
        Dim i, j As Integer
        For i = 0 To MeasureData.GetUpperBound(0)
            For j = 0 To MeasureData(i).TestData.GetUpperBound(0)
                If MeasureData(i).TestData(j).Lp_In.LA > 0 Or MeasureData(i).TestData(j).Lp_Out.LA > 0 Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function
#End Region

End Class
