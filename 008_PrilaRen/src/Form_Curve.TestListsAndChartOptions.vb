' Fills two list views with test records and their measured points from m_OriginData, and applies
' the curve-tab options (grid lines, X-axis start, point labels, legend visibility and placement,
' ErP reference series) to chart areas and series held in form fields. SetTestDataColumns builds
' the headers of ListView_TestData, LoadTestInfo writes one row per test record and clears the
' point list, and LoadTestData then fills that point list for one chosen TestID. The "Admin" value
' of MyGlobal.g_VerType adds acoustic columns, and header and row code test the same flag so cells
' line up with columns. The chart handlers use the m_ChartArea_* fields and curve arrays directly,
' so these must exist before any option control raises its event.
Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form

#Region "PROPERTY"

#End Region

#Region "TABPAGE_GENERAL"
#Region "SUBROUTINE"
    ''' <summary>
    ''' Rebuilds the header set from scratch: twelve localized headers, plus nineteen fixed-name
    ''' acoustic headers when the version type is "Admin", giving 31 columns in that case and 12
    ''' otherwise.
    ''' </summary>
    Private Sub SetTestDataColumns()
        '-----ListView_TestData----- 
        ListView_TestData.View = View.Details
        ListView_TestData.GridLines = True
        'Set the width of each column
        ListView_TestData.Columns.Clear()
        ' Columns are matched by position only: the nth header here labels the nth value
        ' LoadTestData writes, which starts with TestDataID and continues through Voltage to
        ' NozzleSize.
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0557", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0558", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0559", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0560", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0561", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0562", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0563", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0564", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0565", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0566", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0567", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0568", ""), 40, HorizontalAlignment.Center)

        ' The same "Admin" test appears in LoadTestData; the nine inlet, nine outlet and one
        ' AuxFan header below must stay in the order that method writes Lp_In, Lp_Out and AuxFan.
        If MyGlobal.g_VerType = "Admin" Then
            ListView_TestData.Columns.Add("Lp63_In", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp125_In", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp250_In", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp500_In", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp1000_In", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp2000_In", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp4000_In", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp8000_In", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("LpA_In", 40, HorizontalAlignment.Center)

            ListView_TestData.Columns.Add("Lp63_Out", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp125_Out", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp250_Out", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp500_Out", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp1000_Out", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp2000_Out", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp4000_Out", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("Lp8000_Out", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("LpA_Out", 40, HorizontalAlignment.Center)
            ListView_TestData.Columns.Add("AuxFan", 40, HorizontalAlignment.Center)
        End If

        ' Sizing to the header text replaces the width of 40 passed to each Add, so that width is
        ' only a starting value.
        ListView_TestData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_TestData.Refresh()
    End Sub

    ''' <summary>
    ''' Lists the first m_TestInfoCount entries of m_OriginData, one row per test, so that count
    ''' must not exceed the array length; each row has 13 cells, or 22 when the version type is
    ''' "Admin".
    ''' </summary>
    Private Sub LoadTestInfo()
        Dim Arr_Temp As New ListViewItem
        Dim i As Integer

        ListView_TestInfo.Items.Clear()

        Label_TestInfo.ForeColor = Color.HotPink

        ' Bounded by m_TestInfoCount rather than the array's upper bound, so entries past that
        ' count are not listed here even though LoadTestData can still find them.
        For i = 0 To m_TestInfoCount - 1
            ' Items.Add with a string returns the new row; its first cell is the TestID, which is
            ' the key LoadTestData searches for.
            Arr_Temp = ListView_TestInfo.Items.Add(m_OriginData(i).TestInfo.TestID)
            ' The date is formatted as a four-digit year, two-digit month and two-digit day joined
            ' by hyphens, independent of the machine's regional date format.
            Arr_Temp.SubItems.Add(Format(m_OriginData(i).TestInfo.TestDate, "yyyy-MM-dd"))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Tester))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Connection))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Voltage))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Frequency))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Capacitor))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.OutletSize))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.OutletArea))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Temperature))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Humidity))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.BaroPressure))
            Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Density))
            ' Admin rows gain nine cells from Lp_B: the eight octave bands from F63 up to F8000,
            ' then LA.
            If MyGlobal.g_VerType = "Admin" Then
                Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Lp_B.L_Octave.F63))
                Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Lp_B.L_Octave.F125))
                Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Lp_B.L_Octave.F250))
                Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Lp_B.L_Octave.F500))
                Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Lp_B.L_Octave.F1000))
                Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Lp_B.L_Octave.F2000))
                Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Lp_B.L_Octave.F4000))
                Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Lp_B.L_Octave.F8000))
                Arr_Temp.SubItems.Add(CStr(m_OriginData(i).TestInfo.Lp_B.LA))
            End If
        Next

        ListView_TestInfo.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_TestInfo.Refresh()

        ' The point list is emptied so points from a previously selected test do not stay on
        ' screen beside a freshly loaded test list.
        ListView_TestData.Items.Clear()
    End Sub

    ''' <summary>
    ''' Finds the first m_OriginData entry whose TestID equals the argument and lists its TestData
    ''' points, one row per point; with duplicate IDs only the first match is shown, and with no
    ''' match a message box appears and the list stays empty.
    ''' </summary>
    Private Sub LoadTestData(ByVal TestID As String)
        Dim GroupIndex As Integer
        Dim i As Integer
        Dim bFound As Boolean = False
        Dim lvItem As ListViewItem

        ' Cleared before the search so a failed lookup leaves no rows from an earlier test.
        ListView_TestData.Items.Clear()

        ' The caption is the localized text followed by the ID, so TestID "T7" ends the label with
        ' "(ID=T7)"; it is set before the search and so also shows for an ID that is not found.
        Label_TestData.Text = Class_LanguageString.LangConv("Form_Curve", "1132", "") + "(ID=" + TestID + ")"
        Label_TestData.ForeColor = Color.HotPink

        ' Searches every entry up to the array's upper bound; Exit For leaves GroupIndex on the
        ' match, while a search that runs out ends with GroupIndex one past the bound, which
        ' bFound keeps from being used.
        For GroupIndex = 0 To m_OriginData.GetUpperBound(0)
            If m_OriginData(GroupIndex).TestInfo.TestID = TestID Then
                bFound = True
                Exit For
            End If
        Next

        ' Exits before the column resize and refresh below, so on a miss the list only shows the
        ' cleared state.
        If bFound = False Then
            MsgBox("I can't find any testdata for testID=" + TestID, MsgBoxStyle.Critical)
            Exit Sub
        Else
            ' Each group's TestData must be a dimensioned array, since its upper bound sets the
            ' loop range.
            For i = 0 To m_OriginData(GroupIndex).TestData.GetUpperBound(0)
                ' The row text is TestDataID, followed by eleven electrical, speed, airflow,
                ' pressure and nozzle values in the header order of SetTestDataColumns.
                lvItem = ListView_TestData.Items.Add(m_OriginData(GroupIndex).TestData(i).TestDataID)
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Voltage))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Frequency))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Current))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Power))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Speed))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).AirFlow))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).StPressure))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).DnPressure))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).TotalPressure))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).PressureDifference))
                lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).NozzleSize))
                ' Admin rows add 19 cells: the Lp_In octave bands and LA, the Lp_Out octave bands
                ' and LA, then AuxFan, which fills the 31 columns created for that version.
                If MyGlobal.g_VerType = "Admin" Then
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_In.L_Octave.F63))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_In.L_Octave.F125))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_In.L_Octave.F250))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_In.L_Octave.F500))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_In.L_Octave.F1000))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_In.L_Octave.F2000))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_In.L_Octave.F4000))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_In.L_Octave.F8000))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_In.LA))

                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_Out.L_Octave.F63))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_Out.L_Octave.F125))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_Out.L_Octave.F250))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_Out.L_Octave.F500))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_Out.L_Octave.F1000))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_Out.L_Octave.F2000))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_Out.L_Octave.F4000))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_Out.L_Octave.F8000))
                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).Lp_Out.LA))

                    lvItem.SubItems.Add(CStr(m_OriginData(GroupIndex).TestData(i).AuxFan))
                End If
            Next
        End If

        ' Done after the rows are added so the list redraws with header-sized columns once, after
        ' all points are in.
        ListView_TestData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_TestData.Refresh()
    End Sub
#End Region

#End Region

#Region "TABPAGE_CURVES"
#Region "EVENT"
    ''' <summary>
    ''' Switches major grid lines on both axes of all five chart areas together, following the
    ''' checkbox state.
    ''' </summary>
    Private Sub CheckBox_MajorGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_MajorGrid.CheckedChanged
        m_ChartArea_Airflow.AxisX.MajorGrid.Enabled = CheckBox_MajorGrid.Checked
        m_ChartArea_Airflow.AxisY.MajorGrid.Enabled = CheckBox_MajorGrid.Checked

        m_ChartArea_Power.AxisX.MajorGrid.Enabled = CheckBox_MajorGrid.Checked
        m_ChartArea_Power.AxisY.MajorGrid.Enabled = CheckBox_MajorGrid.Checked

        m_ChartArea_Eff_S.AxisX.MajorGrid.Enabled = CheckBox_MajorGrid.Checked
        m_ChartArea_Eff_S.AxisY.MajorGrid.Enabled = CheckBox_MajorGrid.Checked

        m_ChartArea_Eff_T.AxisX.MajorGrid.Enabled = CheckBox_MajorGrid.Checked
        m_ChartArea_Eff_T.AxisY.MajorGrid.Enabled = CheckBox_MajorGrid.Checked

        m_ChartArea_Acoustic.AxisX.MajorGrid.Enabled = CheckBox_MajorGrid.Checked
        m_ChartArea_Acoustic.AxisY.MajorGrid.Enabled = CheckBox_MajorGrid.Checked
    End Sub

    ''' <summary>
    ''' Minor grid lines are switched only for the airflow chart area; the other four chart areas
    ''' keep their current minor-grid setting.
    ''' </summary>
    Private Sub CheckBox_MinorGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_MinorGrid.CheckedChanged
        m_ChartArea_Airflow.AxisX.MinorGrid.Enabled = CheckBox_MinorGrid.Checked
        m_ChartArea_Airflow.AxisY.MinorGrid.Enabled = CheckBox_MinorGrid.Checked
    End Sub

    ''' <summary>
    ''' Checked starts every X axis at m_AxisXMin, unchecked starts it at 0; each axis then gets a
    ''' new major interval from MatchAxisInterval applied to its span, and minor grid lines at one
    ''' fifth of that interval.
    ''' </summary>
    Private Sub CheckBox_AutojustX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_AutojustX.CheckedChanged
        If CheckBox_AutojustX.Checked = True Then
            m_ChartArea_Airflow.AxisX.Minimum = m_AxisXMin
            ' The secondary X axis of the airflow area is pinned to 0 only in the checked branch;
            ' the unchecked branch leaves it as it is.
            m_ChartArea_Airflow.AxisX2.Minimum = 0

            ' The minimum is set first because the span is computed from it; with a maximum of
            ' 1000 and a minimum of 200, CInt passes 800, and if the returned interval were 200
            ' the minor grid lines would fall every 40.
            m_ChartArea_Airflow.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Airflow.AxisX.Maximum - m_ChartArea_Airflow.AxisX.Minimum))
            m_ChartArea_Airflow.AxisX.MinorGrid.Interval = m_ChartArea_Airflow.AxisX.Interval / 5

            m_ChartArea_Eff_S.AxisX.Minimum = m_AxisXMin
            m_ChartArea_Eff_S.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Eff_S.AxisX.Maximum - m_ChartArea_Airflow.AxisX.Minimum))
            m_ChartArea_Eff_S.AxisX.MinorGrid.Interval = m_ChartArea_Eff_S.AxisX.Interval / 5

            m_ChartArea_Eff_T.AxisX.Minimum = m_AxisXMin
            m_ChartArea_Eff_T.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Eff_T.AxisX.Maximum - m_ChartArea_Eff_T.AxisX.Minimum))
            m_ChartArea_Eff_T.AxisX.MinorGrid.Interval = m_ChartArea_Eff_T.AxisX.Interval / 5

            m_ChartArea_Power.AxisX.Minimum = m_AxisXMin
            m_ChartArea_Power.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Power.AxisX.Maximum - m_ChartArea_Power.AxisX.Minimum))
            m_ChartArea_Power.AxisX.MinorGrid.Interval = m_ChartArea_Power.AxisX.Interval / 5

            m_ChartArea_Acoustic.AxisX.Minimum = m_AxisXMin
            m_ChartArea_Acoustic.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Acoustic.AxisX.Maximum - m_ChartArea_Acoustic.AxisX.Minimum))
            m_ChartArea_Acoustic.AxisX.MinorGrid.Interval = m_ChartArea_Acoustic.AxisX.Interval / 5
        Else
            ' Starting from 0 widens the span, so the interval is recomputed rather than kept from
            ' the checked state.
            m_ChartArea_Airflow.AxisX.Minimum = 0
            m_ChartArea_Airflow.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Airflow.AxisX.Maximum - m_ChartArea_Airflow.AxisX.Minimum))
            m_ChartArea_Airflow.AxisX.MinorGrid.Interval = m_ChartArea_Airflow.AxisX.Interval / 5

            m_ChartArea_Eff_S.AxisX.Minimum = 0
            m_ChartArea_Eff_S.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Eff_S.AxisX.Maximum - m_ChartArea_Eff_S.AxisX.Minimum))
            m_ChartArea_Eff_S.AxisX.MinorGrid.Interval = m_ChartArea_Eff_S.AxisX.Interval / 5

            m_ChartArea_Eff_T.AxisX.Minimum = 0
            m_ChartArea_Eff_T.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Eff_T.AxisX.Maximum - m_ChartArea_Eff_T.AxisX.Minimum))
            m_ChartArea_Eff_T.AxisX.MinorGrid.Interval = m_ChartArea_Eff_T.AxisX.Interval / 5

            m_ChartArea_Power.AxisX.Minimum = 0
            m_ChartArea_Power.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Power.AxisX.Maximum - m_ChartArea_Power.AxisX.Minimum))
            m_ChartArea_Power.AxisX.MinorGrid.Interval = m_ChartArea_Power.AxisX.Interval / 5

            m_ChartArea_Acoustic.AxisX.Minimum = 0
            m_ChartArea_Acoustic.AxisX.Interval = Class_Function.MatchAxisInterval(CInt(m_ChartArea_Acoustic.AxisX.Maximum - m_ChartArea_Acoustic.AxisX.Minimum))
            m_ChartArea_Acoustic.AxisX.MinorGrid.Interval = m_ChartArea_Acoustic.AxisX.Interval / 5
        End If
    End Sub

    ''' <summary>
    ''' Turns value labels on or off for every series of Chart_AirFlow except the helper lines named
    ''' "PipeCurve", "LineX", "LineY", "CalcCurve" and any whose name contains "_MaxEff".
    ''' </summary>
    Private Sub CheckBox_Data_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Data.CheckedChanged
        Dim i As Integer
        For i = 0 To Chart_AirFlow.Series.Count - 1
            ' InStr returns 0 when "_MaxEff" is absent, so any positive result means the name
            ' contains it anywhere; skipped series keep whatever label they already had.
            If Chart_AirFlow.Series(i).Name = "PipeCurve" Or InStr(Chart_AirFlow.Series(i).Name, "_MaxEff") > 0 Or Chart_AirFlow.Series(i).Name = "LineX" Or Chart_AirFlow.Series(i).Name = "LineY" Or Chart_AirFlow.Series(i).Name = "CalcCurve" Then
                GoTo wnext
            End If

            If CheckBox_Data.Checked = True Then
                ' The chart replaces #VALX and #VALY with each point's X and Y, so a point at
                ' (1200, 350) is shown as "1200 m³/h@350 Pa".
                Chart_AirFlow.Series(i).Label = "#VALX m³/h@#VALY Pa"
            Else
                Chart_AirFlow.Series(i).Label = ""
            End If

' Jump target that lets skipped series go straight to the next loop pass.
wnext:
        Next
    End Sub

    ''' <summary>
    ''' Shows or hides the legend entries of every series in the power, static-efficiency,
    ''' total-efficiency and acoustic curve arrays; each array must already be dimensioned, and
    ''' airflow series entries are not touched.
    ''' </summary>
    Private Sub CheckBox_Power_EFFLengend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Power_EFFLengend.CheckedChanged
        Dim LoopC As Integer
        For LoopC = 0 To m_Power_Curve.GetUpperBound(0)
            m_Power_Curve(LoopC).IsVisibleInLegend = CheckBox_Power_EFFLengend.Checked
        Next

        For LoopC = 0 To m_Eff_S_Curve.GetUpperBound(0)
            m_Eff_S_Curve(LoopC).IsVisibleInLegend = CheckBox_Power_EFFLengend.Checked
        Next

        For LoopC = 0 To m_Eff_T_Curve.GetUpperBound(0)
            m_Eff_T_Curve(LoopC).IsVisibleInLegend = CheckBox_Power_EFFLengend.Checked
        Next

        For LoopC = 0 To m_Acoustic_Curve.GetUpperBound(0)
            m_Acoustic_Curve(LoopC).IsVisibleInLegend = CheckBox_Power_EFFLengend.Checked
        Next
    End Sub

    ''' <summary>
    ''' m_ErP2015_S(0) selects the reference series in Chart_Eff_S; disabling the series hides it
    ''' without removing it, and its label is shown or hidden with it.
    ''' </summary>
    Private Sub CheckBox_ErP2015_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_ErP2015.CheckedChanged
        If CheckBox_ErP2015.Checked = True Then
            Chart_Eff_S.Series(m_ErP2015_S(0)).Enabled = True
            Label_ErP2015_S.Visible = True
        Else
            Chart_Eff_S.Series(m_ErP2015_S(0)).Enabled = False
            Label_ErP2015_S.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same switch as the ErP2015 option, using m_ErP2020_S(0) and its own label, so both reference
    ''' lines can be on at once.
    ''' </summary>
    Private Sub CheckBox_ErP2020_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_ErP2020.CheckedChanged
        If CheckBox_ErP2020.Checked = True Then
            Chart_Eff_S.Series(m_ErP2020_S(0)).Enabled = True
            Label_ErP2020_S.Visible = True
        Else
            Chart_Eff_S.Series(m_ErP2020_S(0)).Enabled = False
            Label_ErP2020_S.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Docks the airflow legend inside the chart area named "AirFlow", on its right side, with
    ''' entries in a column; this handler does not test Checked.
    ''' </summary>
    Private Sub RadioButton_InPic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_InPic.CheckedChanged
        Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_AirFlow.Legends(0).DockedToChartArea = "AirFlow"
        Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck, so choosing any other placement option clears this one and
    ''' enables the legend again.
    ''' </summary>
    Private Sub RadioButton_None_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_None.CheckedChanged
        Chart_AirFlow.Legends(0).Enabled = Not RadioButton_None.Checked
    End Sub

    ''' <summary>
    ''' An empty DockedToChartArea places the legend at the top of the whole chart instead of inside
    ''' a chart area, and Row style runs the entries across it horizontally.
    ''' </summary>
    Private Sub RadioButton_Top_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Top.CheckedChanged
        If RadioButton_Top.Checked = True Then
            Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Top
            Chart_AirFlow.Legends(0).DockedToChartArea = ""
            Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Row
        End If
    End Sub

    ''' <summary>
    ''' Same as the top option but docked at the bottom of the whole chart, again with entries in a
    ''' row.
    ''' </summary>
    Private Sub RadioButton_Bottom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Bottom.CheckedChanged
        If RadioButton_Bottom.Checked = True Then
            Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Bottom
            Chart_AirFlow.Legends(0).DockedToChartArea = ""
            Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Row
        End If
    End Sub

    ''' <summary>
    ''' Docked outside the chart areas on the left; the Column style stacks entries vertically to
    ''' suit a side position.
    ''' </summary>
    Private Sub RadioButton_Left_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Left.CheckedChanged
        If RadioButton_Left.Checked = True Then
            Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Left
            Chart_AirFlow.Legends(0).DockedToChartArea = ""
            Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        End If
    End Sub

    ''' <summary>
    ''' Differs from the in-picture option only by clearing DockedToChartArea, so the legend sits
    ''' beside the chart areas rather than inside the "AirFlow" area.
    ''' </summary>
    Private Sub RadioButton_Right_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Right.CheckedChanged
        If RadioButton_Right.Checked = True Then
            Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Right
            Chart_AirFlow.Legends(0).DockedToChartArea = ""
            Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        End If
    End Sub
#End Region
#End Region

End Class
