' Takes the fan grid form's inputs and drives its sizing run and result display. The Start button
' checks the text boxes through ReadInputs, which fills m_Redundant, m_FixedCount and the space
' totals, and then starts BGW_GridCalc. CalcGrid runs the same steps in sequence without showing
' the form. Button_ApplyFilter_Click rebuilds m_ResultFans and m_FanList from the unfiltered
' m_ResultFans_Org and m_Fanlist_Org arrays, which are parallel by index. The list view and chart
' handlers then redraw the curves, layout and fan data for the selected index, which is kept in
' m_CurrentShowIndex.
Imports System.Math
Partial Public Class Form_FanGrid
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The button's caption selects the action: the start label (string 2459) validates and
    ''' launches the run, and any other caption resets the screen to input mode.
    ''' </summary>
    Private Sub Button_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Start.Click

        Dim errstr As String = "" ' Error String

        ' Start to Calculate
        If Me.Button_Start.Text = Class_LanguageString.LangConv("Form_FanGrid", "2459", "") Then
            ' On a rejected input the worker is not started, and the message box shows the text
            ' ReadInputs put into errstr.
            If Not ReadInputs(errstr) Then
                MsgBox(errstr)
                Exit Sub
            End If

            ' Start to Calc & Show Result
            Cursor = g_WaitCursor
            ' The calculation runs on the worker thread, so this handler returns at once and the
            ' wait cursor stays on until other code changes it.
            BGW_GridCalc.RunWorkerAsync()

        Else

            ' In reset mode the duty point grid is enabled again and the filter controls are
            ' disabled before the caption goes back to the start label.
            UIClear()
            DPSetEnabled(True)
            FilterSetEnabled(False)
            Me.Button_Start.Text = Class_LanguageString.LangConv("Form_FanGrid", "2459", "")

        End If


    End Sub

    ''' <summary>
    ''' The Start button's checks of the inputs, then the duty points, redundancy, fixed count and
    ''' space read into the fields the sizing uses. False with the message in ErrInfo on a wrong input.
    ''' </summary>
    Private Function ReadInputs(ByRef ErrInfo As String) As Boolean
        ' Parameter check
        If Microsoft.VisualBasic.Val(Me.TextBox_Width.Text.Trim) > 20000 Or Microsoft.VisualBasic.Val(Me.TextBox_Height.Text.Trim) > 20000 Then
            ErrInfo = Class_LanguageString.LangConv("Form_FanGrid", "2475", "")
            Return False
        End If
        ' Val reads a non-numeric box as 0, so an empty or unreadable minimum value fails this 1.4
        ' to 2 range check; both limits are allowed.
        If Microsoft.VisualBasic.Val(Me.TextBox_MinCD.Text.Trim) < 1.4 Or Microsoft.VisualBasic.Val(Me.TextBox_MinCD.Text.Trim) > 2 Then
            ErrInfo = Class_LanguageString.LangConv("Form_FanGrid", "2476", "")
            Return False
        End If

        ' The two range checks above run before this clear, so a rejection there leaves the
        ' previous results on screen; the failures below come after the screen has been cleared.
        UIClear()

        ' GetDPSet reports a problem by returning a count below 1 with the message in ErrInfo,
        ' so ErrInfo is primed before the call.
        ErrInfo = "OK"
        If GetDPSet(ErrInfo) < 1 Then Return False

        m_Redundant = Val(Me.TextBox_Redundant.Text)
        m_FixedCount = Val(Me.TextBox_Fixed.Text)
        ' When the space limit box is cleared, both boxes hold "Auto calculate", which passes this
        ' test and which Val reads as 0, so both space totals become 0.
        If Me.TextBox_Width.Text = "" Or Me.TextBox_Height.Text = "" Then
            ErrInfo = Class_LanguageString.LangConv("Form_FanGrid", "2472", "")
            Return False
        End If
        m_TotalSpaceW = Val(Me.TextBox_Width.Text)
        m_TotalSpaceH = Val(Me.TextBox_Height.Text)
        Return True
    End Function

    ' True on the form CALC_FANGRID sizes on: the filter's message goes back to the caller.
    Private m_Quiet As Boolean

    ''' <summary>
    ''' Button_Start_Click's sizing run at once on this form's inputs, for the collection
    ''' interface's CALC_FANGRID on a Form_FanGrid that is never shown: ReadInputs, then
    ''' BGW_GridCalc_DoWork, the sort of BGW_GridCalc_RunWorkerCompleted and the filter of
    ''' Button_ApplyFilter_Click, with the messages handed back in ErrInfo instead of shown.
    ''' Returns the number of grids left in ResultFans and FanList, 0 when none is found and -1
    ''' on a wrong input.
    ''' </summary>
    Friend Function CalcGrid(ByRef ErrInfo As String, ByRef ResultFans() As GridOutput, ByRef FanList() As Class_MZProduct.ProductBaseData) As Integer
        ' The flag is never reset, which is fine only because this form instance is never shown to
        ' the user.
        m_Quiet = True
        If Not ReadInputs(ErrInfo) Then Return -1

        Dim work As New System.ComponentModel.DoWorkEventArgs(Nothing)
        ' The handler is called directly on this thread with a fresh event argument, and its
        ' Result is read back as the status string: "OK" or a message.
        BGW_GridCalc_DoWork(BGW_GridCalc, work)
        ErrInfo = work.Result
        If ErrInfo <> "OK" Then Return 0
        ' Passing no error and no cancel flag makes the completed handler take its normal path and
        ' sort the results.
        BGW_GridCalc_RunWorkerCompleted(BGW_GridCalc, New System.ComponentModel.RunWorkerCompletedEventArgs(work.Result, Nothing, False))
        ' The filter button of a form not shown does not click: the filter is run here.
        Button_ApplyFilter_Click(Button_ApplyFilter, EventArgs.Empty)
        ' The arrays are handed out after the filter has replaced them, so they hold the filtered
        ' and grouped grids, not the raw run.
        ResultFans = m_ResultFans
        FanList = m_FanList
        ' When the filter matches nothing it leaves m_ResultFans as Nothing and, with m_Quiet set,
        ' shows no message, so the message is set here.
        If m_ResultFans Is Nothing Then
            ErrInfo = Class_LanguageString.LangConv("Form_FanGrid", "2477", "")
            Return 0
        End If
        Return m_ResultFans.Length
    End Function

    ' Parameter input limit
    Private Sub TextBox_InputLimit(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles TextBox_Redundant.KeyPress, TextBox_Fixed.KeyPress, TextBox_Height.KeyPress, TextBox_Width.KeyPress, TextBox_MaxCount.KeyPress, TextBox_MinCount.KeyPress, TextBox_suctionT.KeyPress, TextBox_Altitude.KeyPress


        'Only receive number from key's input except Backspace Key
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Then
            ' Only digits and Backspace get through, so these boxes take whole numbers with no
            ' sign and no decimal point.
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    ' Parameter input limit
    Private Sub TextBox_InputLimit_Double(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles TextBox_MinCD.KeyPress, TextBox_AirDensity.KeyPress


        'Only receive number from key's input except DEL & Backspace Key
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = ChrW(127) Or e.KeyChar = "." Then

            ' Late binding reads the sender's Text; a second point is refused, so the box holds at
            ' most one decimal point, for example "1.2" but not "1.2.3".
            If e.KeyChar = "." And InStr(sender.Text, ".") > 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub CheckBox_SpaceLimit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CheckBox_SpaceLimit.CheckedChanged

        If sender.checked = True Then
            Me.TextBox_Width.Enabled = True
            Me.TextBox_Height.Enabled = True
        Else
            Me.TextBox_Width.Enabled = False
            ' The fill text is not a number, and later reads of these boxes through Val see it as
            ' 0.
            Me.TextBox_Width.Text = "Auto calculate"
            Me.TextBox_Height.Enabled = False
            Me.TextBox_Height.Text = "Auto calculate"
        End If

    End Sub

    ' Save Grid Setting Values
    Private Sub Button_DPSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DPSave.Click
        Dim pt As Integer
        For pt = 0 To Me.DGV_DPSet.RowCount - 1
            If Not IsNothing(Me.DGV_DPSet.Item(1, pt).Value) Then
                ' Each row is stored under keys that carry the row index, such as AirFlow0,
                ' Pressure0 and Hours0, and columns 1 to 3 hold flow, pressure and hours.
                Class_Function.SetSettingStr("FANGRID", "AirFlow" & pt, Me.DGV_DPSet.Item(1, pt).Value.ToString, g_CFGFile)
            Else
                ' An empty cell writes an empty string, so a value saved earlier for that row is
                ' overwritten and not kept.
                Class_Function.SetSettingStr("FANGRID", "AirFlow" & pt, "", g_CFGFile)
            End If
            If Not IsNothing(Me.DGV_DPSet.Item(2, pt).Value) Then
                Class_Function.SetSettingStr("FANGRID", "Pressure" & pt, Me.DGV_DPSet.Item(2, pt).Value.ToString, g_CFGFile)
            Else
                Class_Function.SetSettingStr("FANGRID", "Pressure" & pt, "", g_CFGFile)
            End If
            If Not IsNothing(Me.DGV_DPSet.Item(3, pt).Value) Then
                Class_Function.SetSettingStr("FANGRID", "Hours" & pt, Me.DGV_DPSet.Item(3, pt).Value.ToString, g_CFGFile)
            Else
                Class_Function.SetSettingStr("FANGRID", "Hours" & pt, "", g_CFGFile)
            End If
        Next
        ' The Checked booleans are turned into "True" or "False" text by implicit conversion, and
        ' Button_DPLoad_Click converts them back.
        Class_Function.SetSettingStr("FANGRID", "StandardDensity", Me.RadioButton_StandardDensity.Checked, g_CFGFile)
        Class_Function.SetSettingStr("FANGRID", "SPecificDensity", Me.RadioButton_SpecificDensity.Checked, g_CFGFile)
        Class_Function.SetSettingStr("FANGRID", "AltitudeTemp", Me.RadioButton_Altitude.Checked, g_CFGFile)
        Class_Function.SetSettingStr("FANGRID", "Altitude", Me.TextBox_Altitude.Text, g_CFGFile)
        Class_Function.SetSettingStr("FANGRID", "Temperature", Me.TextBox_suctionT.Text, g_CFGFile)
        Class_Function.SetSettingStr("FANGRID", "Density", Me.TextBox_AirDensity.Text, g_CFGFile)
        Class_Function.SetSettingStr("FANGRID", "Redundant", Me.TextBox_Redundant.Text, g_CFGFile)
        Class_Function.SetSettingStr("FANGRID", "Fixed", Me.TextBox_Fixed.Text, g_CFGFile)
        If Me.CheckBox_SpaceLimit.Checked Then
            Class_Function.SetSettingStr("FANGRID", "SpaceLimit", "True", g_CFGFile)
            Class_Function.SetSettingStr("FANGRID", "SpaceW", Me.TextBox_Width.Text, g_CFGFile)
            Class_Function.SetSettingStr("FANGRID", "SpaceH", Me.TextBox_Height.Text, g_CFGFile)
        Else
            ' With the limit off, only the flag is written, so SpaceW and SpaceH keep whatever an
            ' earlier save stored.
            Class_Function.SetSettingStr("FANGRID", "SpaceLimit", "False", g_CFGFile)
        End If
    End Sub

    ' Load Grid Setting Values
    Private Sub Button_DPLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DPLoad.Click
        Dim pt As Integer
        ' Rows 0 to 4 are read regardless of the grid's row count, so the grid needs at least five
        ' rows.
        For pt = 0 To 4
            Me.DGV_DPSet.Item(1, pt).Value = Class_Function.GetSettingStr("FANGRID", "AirFlow" & pt, "", g_CFGFile)
            Me.DGV_DPSet.Item(2, pt).Value = Class_Function.GetSettingStr("FANGRID", "Pressure" & pt, "", g_CFGFile)
            Me.DGV_DPSet.Item(3, pt).Value = Class_Function.GetSettingStr("FANGRID", "Hours" & pt, "", g_CFGFile)
        Next
        ' The stored "True" or "False" text converts back to Boolean, and the defaults apply when
        ' a key is absent.
        Me.RadioButton_StandardDensity.Checked = Class_Function.GetSettingStr("FANGRID", "StandardDensity", "True", g_CFGFile)
        Me.RadioButton_SpecificDensity.Checked = Class_Function.GetSettingStr("FANGRID", "SpecificDensity", "False", g_CFGFile)
        Me.RadioButton_Altitude.Checked = Class_Function.GetSettingStr("FANGRID", "AltitudeTemp", "False", g_CFGFile)
        Me.TextBox_AirDensity.Text = Class_Function.GetSettingStr("FANGRID", "Density", "1.20", g_CFGFile)
        Me.TextBox_Altitude.Text = Class_Function.GetSettingStr("FANGRID", "Altitude", "0", g_CFGFile)
        Me.TextBox_suctionT.Text = Class_Function.GetSettingStr("FANGRID", "Temperature", "20", g_CFGFile)
        Me.TextBox_Redundant.Text = Class_Function.GetSettingStr("FANGRID", "Redundant", "0", g_CFGFile)
        Me.TextBox_Fixed.Text = Class_Function.GetSettingStr("FANGRID", "Fixed", "", g_CFGFile)
        If Class_Function.GetSettingStr("FANGRID", "SpaceLimit", "True", g_CFGFile) = "True" Then
            ' Checking the box first enables the size boxes through
            ' CheckBox_SpaceLimit_CheckedChanged, and the stored sizes are then written into them.
            Me.CheckBox_SpaceLimit.Checked = True
            Me.TextBox_Width.Text = Class_Function.GetSettingStr("FANGRID", "SpaceW", "", g_CFGFile)
            Me.TextBox_Height.Text = Class_Function.GetSettingStr("FANGRID", "SpaceH", "", g_CFGFile)
        Else
            Me.CheckBox_SpaceLimit.Checked = False
        End If
    End Sub

    ' Show Current Fan's Detail Info
    Private Sub ListView_Result_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_Result.DoubleClick

        Dim errstr As String = ""

        ' List Item selection check
        If ListView_Result.SelectedItems.Count = 0 Then Exit Sub

        ' Calculate Choice by DP input parameters
        errstr = GetFanData(m_CurrentShowIndex)
        If errstr <> "OK" Then
            MsgBox(errstr, MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim formnew As New Form_Spec(m_CurrentFanData)
        formnew.ShowDialog()

    End Sub

    ' Show Current Fan Index's DP Parameter List
    Private Sub ListView_Result_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_Result.SelectedIndexChanged

        If ListView_Result.SelectedItems.Count <= 0 Then Exit Sub

        Dim intIndexSelect As Integer

        intIndexSelect = ListView_Result.SelectedIndices(0)
        ' Reselecting the grid already on display returns early, so the charts are not redrawn; a
        ' change that leaves no selection is ignored above.
        If intIndexSelect = m_CurrentShowIndex Then Exit Sub
        m_CurrentShowIndex = intIndexSelect

        ShowDPParaList(m_CurrentShowIndex)
        ShowAirFlowCurve(m_CurrentShowIndex)
        ShowPowerCurve(m_CurrentShowIndex)
        ShowEffSCurve(m_CurrentShowIndex)
        ShowOctave(m_CurrentShowIndex)
        ShowInstallLayout(m_CurrentShowIndex)

        ' The return status is not checked here, so a failure only shows when the user
        ' double-clicks the row.
        GetFanData(m_CurrentShowIndex)

    End Sub

    ' Show Current operating point
    Private Sub Chart_Airflow_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart_Airflow.MouseDown

        Dim dblXValue As Double
        Dim dblYValue As Double

        'Convert pixel-based coordinates to axis units
        dblXValue = Round(m_ChartArea_Airflow.AxisX.PixelPositionToValue(e.X))
        dblYValue = Round(m_ChartArea_Airflow.AxisY.PixelPositionToValue(e.Y))

        If dblXValue < 0 Or dblXValue > m_ChartArea_Airflow.AxisX.Maximum _
        Or dblYValue < 0 Or dblYValue > m_ChartArea_Airflow.AxisY.Maximum Then
            Exit Sub
        End If

        Me.Label_Hint.Text = ""
        ShowAboutDP(dblXValue, dblYValue)

    End Sub

    ' Show cursor's position
    Private Sub Chart_Airflow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart_Airflow.MouseMove

        Dim dblXValue As Double
        Dim dblYValue As Double

        'Convert pixel-based coordinates to axis units
        dblXValue = Round(Chart_Airflow.ChartAreas(0).AxisX.PixelPositionToValue(e.X))
        dblYValue = Round(Chart_Airflow.ChartAreas(0).AxisY.PixelPositionToValue(e.Y))

        If dblXValue < 0 Or dblXValue > m_ChartArea_Airflow.AxisX.Maximum _
        Or dblYValue < 0 Or dblYValue > m_ChartArea_Airflow.AxisY.Maximum Then
            ' Outside the plotted range the readout is cleared, not frozen at the last position.
            Me.Label_pos.Text = ""
            Exit Sub
        End If

        Me.Label_pos.Text = dblXValue & " m³/h : " & dblYValue & " Pa"

    End Sub

    Private Sub Button_ApplyFilter_Click(sender As System.Object, e As System.EventArgs) _
        Handles Button_ApplyFilter.Click

        Dim strFanName As String = Me.TextBox_FanName.Text.Trim
        Dim i As Integer, cnt As Integer = 0, j As Integer
        ' An empty minimum box gives 0, so every count passes the lower limit.
        Dim iMinCount As Integer = Microsoft.VisualBasic.Val(TextBox_MinCount.Text)
        Dim iMaxCount As Integer

        If TextBox_MaxCount.Text = "" Then
            ' An empty maximum box stands for no upper limit, written as 9999.
            iMaxCount = 9999
        Else
            iMaxCount = Microsoft.VisualBasic.Val(TextBox_MaxCount.Text)
        End If


        cnt = 0

        m_ResultFans = Nothing
        m_FanList = Nothing
        ' The filter always starts again from the unfiltered arrays of the last run, so it needs a
        ' completed calculation. An empty name box makes InStr return 1 on any product name that
        ' isn't empty, so every such name matches.
        For i = 0 To m_Fanlist_Org.Length - 1
            If InStr(m_Fanlist_Org(i).ProductInfo.ProductName, strFanName) > 0 And
            m_ResultFans_Org(i).FanCount >= iMinCount And m_ResultFans_Org(i).FanCount <= iMaxCount Then

                ' Add an Item for the List Array
                ReDim Preserve m_FanList(cnt)
                ReDim Preserve m_ResultFans(cnt)
                m_FanList(cnt) = m_Fanlist_Org(i)
                m_ResultFans(cnt) = m_ResultFans_Org(i)

                If CheckBox_SizeGroup.Checked Then
                    ' Group by Fan Size
                    For j = 0 To cnt - 1
                        ' When grouping, a new match with the same Supply and ImpellerSize as a
                        ' kept entry replaces that entry only if it draws less TotalPower. On
                        ' equal power the earlier entry is kept. Example: entries A (size 500, 3
                        ' kW), B (500, 2 kW) and C (630, 4 kW) leave B in slot 0 and C in slot 1.
                        If m_ResultFans(cnt).Supply = m_ResultFans(j).Supply And
                        m_ResultFans(cnt).ImpellerSize = m_ResultFans(j).ImpellerSize Then

                            If m_ResultFans(cnt).TotalPower < m_ResultFans(j).TotalPower Then
                                m_ResultFans(j) = m_ResultFans(cnt)
                                m_FanList(j) = m_FanList(cnt)
                            End If

                            Exit For
                        End If
                    Next
                    ' go on to next item when not the same fan series & impeller size
                    If j >= cnt Then cnt += 1
                Else
                    cnt += 1
                End If
            End If
        Next

        ' A merged entry leaves a spare slot at the end. For example, with A, C, B grouped, B
        ' merges into slot 0, so the arrays have length 3 while cnt is 2, and they are cut back to
        ' 2.
        If cnt > 0 AndAlso m_FanList.Length > cnt Then
            ReDim Preserve m_FanList(cnt - 1)
            ReDim Preserve m_ResultFans(cnt - 1)
        End If

        UIClear()

        ' With no match both arrays stay Nothing, and the message is suppressed on the hidden form
        ' used by CalcGrid.
        If cnt = 0 Then
            If Not m_Quiet Then MsgBox(Class_LanguageString.LangConv("Form_FanGrid", "2477", ""))
            Exit Sub
        End If

        ShowResult()

        If Me.ListView_Result.Items.Count > 0 Then

            ' Selecting row 0 raises SelectedIndexChanged, and the index and charts are then set
            ' explicitly for the first grid.
            Me.ListView_Result.Items(0).Selected = True

            m_CurrentShowIndex = 0
            ShowDPParaList(m_CurrentShowIndex)
            ShowAirFlowCurve(m_CurrentShowIndex)
            ShowPowerCurve(m_CurrentShowIndex)
            ShowEffSCurve(m_CurrentShowIndex)
            ShowOctave(m_CurrentShowIndex)
            ShowInstallLayout(m_CurrentShowIndex)
        End If

    End Sub

    Private Sub Button_FilterReset_Click(sender As System.Object, e As System.EventArgs) Handles Button_FilterReset.Click
        Me.TextBox_FanName.Text = ""
        Me.TextBox_MinCount.Text = ""
        Me.TextBox_MaxCount.Text = ""
        ' Reset clears the name and count limits but turns grouping on, then reruns the filter
        ' through the button so the same path is taken.
        Me.CheckBox_SizeGroup.Checked = True
        Me.Button_ApplyFilter.PerformClick()
    End Sub

    Private Sub Form_FanGrid_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' Shown fires only when the form is displayed, so a form driven by CalcGrid never reaches
        ' SetUI through this handler.
        SetUI()

    End Sub

End Class
