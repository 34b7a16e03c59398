' Lets the user inspect a fan's performance curves and pick a duty point on the airflow chart,
' then recalculates that point for new air conditions or noise modes. On load it copies the
' airflow, pressure and air-condition inputs from g_MainWin, builds the charts and test lists,
' then shows the starting duty point through ShowAboutDP. Clicking or typing a point, pressing Go,
' updating density and switching sound mode all end in ShowAboutDP with the airflow and static
' pressure values from the text boxes or the mouse. The handlers share m_AirDensity, m_NoiseType,
' m_ChartArea_Airflow and the crosshair series m_LineX and m_LineY. The save button exports the
' six charts as PNG or EMF.
Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Data.OleDb
Imports PrilaRen.MyGlobal

Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one fan test. Every field except CtrlVoltage is an array. The sound fields come in
    ''' four groups: in-duct sound power and anechoic-chamber sound pressure, each for inlet and
    ''' outlet, and each group has an A-weighted total plus octave bands from 63 to 8000 Hz.
    ''' </summary>
    Public Structure FanTestData 'Test Data Structure 
        Dim Airflow() As Double  'Airflow
        Dim StPressure() As Double  'Static pressure
        Dim DynamicPressure() As Double    'Dynamic Pressure
        Dim TotalPressure() As Double    'TotalPressure
        Dim PowerInput() As Double  'Power Consumption 
        Dim Speed() As Double  ' Speed
        Dim Current() As Double ' Motor input Current
        Dim Eff_S() As Double  'Efficiency Static
        Dim Eff_T() As Double  'Efficiency Total
        Dim CtrlVoltage As Double ' Control Voltage

        ' -- Sound Power in Ducts
        Dim LwA_In() As Double  ' Sound Power A Of Input In Ducts  (near the fan inlet)
        Dim Lw63_In() As Double
        Dim Lw125_In() As Double
        Dim Lw250_In() As Double
        Dim Lw500_In() As Double
        Dim Lw1000_In() As Double
        Dim Lw2000_In() As Double
        Dim Lw4000_In() As Double
        Dim Lw8000_In() As Double
        '
        Dim LwA_Out() As Double  ' Sound Power A Of Output  In Ducts ( near the fan outlet)
        Dim Lw63_Out() As Double ' Sound Power:63~8000  of output in Ducts
        Dim Lw125_Out() As Double
        Dim Lw250_Out() As Double
        Dim Lw500_Out() As Double
        Dim Lw1000_Out() As Double
        Dim Lw2000_Out() As Double
        Dim Lw4000_Out() As Double
        Dim Lw8000_Out() As Double

        ' -- Sound pressure in Anechoic chamber
        Dim LpA_In() As Double ' Sound pressure A Of inputin Anechoic chamber 
        Dim Lp63_In() As Double
        Dim Lp125_In() As Double
        Dim Lp250_In() As Double
        Dim Lp500_In() As Double
        Dim Lp1000_In() As Double
        Dim Lp2000_In() As Double
        Dim Lp4000_In() As Double
        Dim Lp8000_In() As Double
        '
        Dim LpA_Out() As Double  ' Sound pressure A Of outputin Anechoic chamber 
        Dim Lp63_Out() As Double ' Sound pressure 63~8000 of Outputin Anechoic chamber 
        Dim Lp125_Out() As Double
        Dim Lp250_Out() As Double
        Dim Lp500_Out() As Double
        Dim Lp1000_Out() As Double
        Dim Lp2000_Out() As Double
        Dim Lp4000_Out() As Double
        Dim Lp8000_Out() As Double

        Dim AuxFan() As Integer
    End Structure
    ''' <summary>
    ''' Wraps a single coefficient array, a.
    ''' </summary>
    Private Structure LeastSquaresCo
        Dim a() As Double
    End Structure

    ' 1 : Sound power, 2 : Sound pressure

    Private Sub Button_SaveImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveImg.Click
        Dim Img1, Img2, Img3, Img4, Img5, Img6 As String
        ' Files go in a SavePic folder under the startup path and are named after the product, so
        ' saving again for the same product overwrites the earlier images.
        Dim myImgPath As String = Application.StartupPath & "\SavePic\"

        Img1 = myImgPath & m_FanInfo.BaseInfo.ProductName & "_AirFlow"
        Img2 = myImgPath & m_FanInfo.BaseInfo.ProductName & "_Power"
        Img3 = myImgPath & m_FanInfo.BaseInfo.ProductName & "_EffS"
        Img4 = myImgPath & m_FanInfo.BaseInfo.ProductName & "_EffT"
        Img5 = myImgPath & m_FanInfo.BaseInfo.ProductName & "_Acoustic"
        Img6 = myImgPath & m_FanInfo.BaseInfo.ProductName & "_Octave"

        ' The folder must exist before SaveImage is called, or writing the files fails.
        If Class_Function.isDirExist(myImgPath) = False Then
            My.Computer.FileSystem.CreateDirectory(myImgPath)
        End If

        ' If neither format button is checked, no image is written, but the message below still
        ' lists the six names without an extension.
        If RadioButton_PNG.Checked = True Then
            Img1 = Img1 & ".png"
            Img2 = Img2 & ".png"
            Img3 = Img3 & ".png"
            Img4 = Img4 & ".png"
            Img5 = Img5 & ".png"
            Img6 = Img6 & ".png"
            Chart_AirFlow.SaveImage(Img1, ImageFormat.Png)
            Chart_Power.SaveImage(Img2, ImageFormat.Png)
            Chart_Eff_S.SaveImage(Img3, ImageFormat.Png)
            Chart_Eff_T.SaveImage(Img4, ImageFormat.Png)
            Chart_AcousticCurve.SaveImage(Img5, ImageFormat.Png)
            Chart_Octave.SaveImage(Img6, ImageFormat.Png)
        ElseIf RadioButton_EMF.Checked = True Then
            Img1 = Img1 & ".emf"
            Img2 = Img2 & ".emf"
            Img3 = Img3 & ".emf"
            Img4 = Img4 & ".emf"
            Img5 = Img5 & ".emf"
            Img6 = Img6 & ".emf"
            Chart_AirFlow.SaveImage(Img1, ImageFormat.Emf)
            Chart_Power.SaveImage(Img2, ImageFormat.Emf)
            Chart_Eff_S.SaveImage(Img3, ImageFormat.Emf)
            Chart_Eff_T.SaveImage(Img4, ImageFormat.Emf)
            Chart_AcousticCurve.SaveImage(Img5, ImageFormat.Emf)
            Chart_Octave.SaveImage(Img6, ImageFormat.Emf)
        End If

        ' Lists all six full paths under the localized confirmation text.
        MsgBox(LangConv("Form_Curve", "1128") + vbLf + Img1 + vbLf + Img2 + vbLf + _
                           Img3 + vbLf + Img4 + vbLf + Img5 + vbLf + Img6)
    End Sub

    ''' <summary>
    ''' Only the airflow chart's background takes the chosen colour; the other five charts keep
    ''' theirs.
    ''' </summary>
    Private Sub Button_SetBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetBackColor.Click
        Dim MyDlg As New ColorDialog

        If MyDlg.ShowDialog() = DialogResult.OK Then
            Chart_AirFlow.BackColor = MyDlg.Color
        End If

    End Sub

    Private Sub Form_Curve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Prefills the duty point only when the main window has airflow selected with static
        ' pressure. Values are converted to m³/h and Pa and rounded to whole numbers, so 1.6 m³/s
        ' becomes 5760.
        If (g_MainWin.CheckBox_AirFlow.Checked And g_MainWin.RadioButton_Static.Checked) Then
            TextBox_Airflow.Text = Round(AirFlowToM3H(Val(g_MainWin.TextBox_AirFlow.Text), g_MainWin.ComboBox_AirflowUnit.Text))
            TextBox_StPressure.Text = Round(PressureToPa(Val(g_MainWin.TextBox_Pressure.Text), g_MainWin.ComboBox_PressureUnit.Text))
        End If

        ' m_AirDensity is set only in this branch; when the defaults of 1.20 kg/m³, 0 m and 20 °C
        ' are used, it keeps its earlier value.
        If (g_MainWin.CheckBox_AirFlow.Checked) Then
            TextBox_Density.Text = g_MainWin.TextBox_AirDensity.Text
            TextBox_Altitude.Text = g_MainWin.TextBox_Altitude.Text
            TextBox_Temperature.Text = g_MainWin.TextBox_suctionT.Text
            RadioButton_Density.Checked = g_MainWin.RadioButton_AirDensity.Checked
            RadioButton_Altitude.Checked = g_MainWin.RadioButton_Altitude.Checked
            m_AirDensity = Val(TextBox_Density.Text)
        Else
            TextBox_Density.Text = "1.20"
            TextBox_Altitude.Text = "0"
            TextBox_Temperature.Text = "20"
            RadioButton_Density.Checked = True
            RadioButton_Altitude.Checked = False
        End If

        ' The UI is set up before the curves are drawn, and the list columns are defined before
        ' LoadTestInfo fills them.
        SetUI()

        AddProductCurve_AirFlow()
        AddProductCurve_Power()
        AddProductCurve_Eff_S()
        AddProductCurve_Eff_T()
        AddProductCurve_Acoustic_In()
        AddChart_Octave(m_CurrentDPPara, 1)

        SetTestInfoColumns()
        SetTestDataColumns()
        LoadTestInfo()
        ' A duty point is shown at start only when both airflow and pressure were filled in above.
        If (TextBox_Airflow.Text <> "") And (TextBox_StPressure.Text <> "") Then
            ShowAboutDP(Val(TextBox_Airflow.Text), Val(TextBox_StPressure.Text))
        End If

    End Sub

    Private Sub ListView_TestInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_TestInfo.Click
        Try
            Dim i As String
            ' With no row selected, SelectedItems(0) throws; the catch shows the error text
            ' instead of loading data. The first column's text identifies the test passed to
            ' LoadTestData.
            i = ListView_TestInfo.SelectedItems(0).SubItems(0).Text
            LoadTestData(i)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub TextBox_Airflow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Airflow.KeyPress, TextBox_Density.KeyPress, TextBox_StPressure.KeyPress
        ' Accepts digits, backspace, Chr(127) and one decimal point. A second point is refused by
        ' searching the sender's current text. Only typed keys are filtered, not pasted text.
        If (Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = _
            Chr(127) Or e.KeyChar = ".") Then
            If (e.KeyChar = "." And InStr(sender.Text, ".") > 0) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else ' other input is invalid
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, backspace and '-' anywhere in the text. Range checking is left to the Leave
    ''' handler.
    ''' </summary>
    Private Sub TextBox_InputLimit(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Altitude.KeyPress, TextBox_Temperature.KeyPress
        If (Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or _
            e.KeyChar = "-") Then
            e.Handled = False
        Else ' other input is invalid
            e.Handled = True
        End If
    End Sub

    Private Sub Chart_AirFlow_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart_AirFlow.MouseDown

        Dim Airflow, StPressure As Double
        ' Converts the click pixel to axis values rounded to whole m³/h and Pa.
        Airflow = Math.Round(m_ChartArea_Airflow.AxisX.PixelPositionToValue(e.X))
        StPressure = Math.Round(m_ChartArea_Airflow.AxisY.PixelPositionToValue(e.Y))

        'Exit it when the mouse point out of the chart area
        If Airflow < 0 Or Airflow > m_ChartArea_Airflow.AxisX.Maximum Or _
            StPressure < 0 Or StPressure > m_ChartArea_Airflow.AxisY.Maximum Then
            Exit Sub
        End If
        ' Moves the crosshair, shows the duty-point results, then copies the point into the text
        ' boxes so Go and Update DSP reuse it.
        DrawCrossLine(Airflow, StPressure, m_ChartArea_Airflow)

        Label_Hint.Text = ""
        ShowAboutDP(Airflow, StPressure)
        TextBox_Airflow.Text = Airflow
        TextBox_StPressure.Text = StPressure

    End Sub

    Private Sub Chart_AirFlow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart_AirFlow.MouseMove

        Try
            Dim Airflow, StPressure As Double
            ' Reads ChartAreas(0) but checks bounds against m_ChartArea_Airflow. Any exception
            ' during hover is swallowed so mouse movement never raises a message.
            Airflow = Math.Round(Chart_AirFlow.ChartAreas(0).AxisX.PixelPositionToValue(e.X))
            StPressure = Math.Round(Chart_AirFlow.ChartAreas(0).AxisY.PixelPositionToValue(e.Y))

            '---Exit it when the mouse point out of the chart area
            If Airflow < 0 Or Airflow > m_ChartArea_Airflow.AxisX.Maximum Or _
                StPressure < 0 Or StPressure > m_ChartArea_Airflow.AxisY.Maximum Then
                ' Leaving the plot area clears both crosshair series and the position label
                ' instead of freezing the last crosshair.
                m_LineX.Points.Clear()
                m_LineY.Points.Clear()
                Label_Pos.Text = ""
                Exit Sub
            End If

            DrawCrossLine(Airflow, StPressure, m_ChartArea_Airflow)
            Label_Pos.Text = Airflow & " m³/h : " & StPressure & " " & "Pa"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub Button_Go_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Go.Click
        Dim Airflow, StPressure As Double

        Airflow = Val(TextBox_Airflow.Text)
        StPressure = Val(TextBox_StPressure.Text)
        ' Unlike the mouse handlers, this checks both the minimum and maximum of each axis. A
        ' point outside them is ignored without any message.
        If (Airflow > m_ChartArea_Airflow.AxisX.Maximum Or Airflow < m_ChartArea_Airflow.AxisX.Minimum) Or _
            (StPressure > m_ChartArea_Airflow.AxisY.Maximum Or StPressure < m_ChartArea_Airflow.AxisY.Minimum) Then
            Exit Sub
        End If

        Label_Hint.Text = ""
        ' Label_Hint is cleared here, as in MouseDown, before the duty point is shown. Unlike
        ' MouseDown, the crosshair is not redrawn.
        ShowAboutDP(Val(TextBox_Airflow.Text), Val(TextBox_StPressure.Text))

    End Sub

    Private Sub RadioButton_AirDensity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Density.CheckedChanged
        ' Switching to density mode first recalculates density from the current temperature and
        ' altitude, so the box starts from a consistent value before it is unlocked for editing.
        If RadioButton_Density.Checked = True Then
            Dim ds As Double = 1.2
            Dim Temperature As Double
            Dim Altitude As Double
            Dim AirDensity As Double

            Temperature = Val(TextBox_Temperature.Text)
            Altitude = Val(TextBox_Altitude.Text)
            ' Density = 1.2 × 293.15/(273.15+T) × (1 − altitude/10000), rounded to 2 places.
            ' Example: T=20, altitude 1000 gives 1.2 × 1 × 0.9 = 1.08. T=30, altitude 0 gives 1.2
            ' × 0.967 = 1.16.
            AirDensity = (Round(1.2 * (293.15 / (273.15 + Temperature)) * (1.0 - Altitude / 10000.0), 2))
            TextBox_Density.Text = Format(AirDensity, "0.00")
            TextBox_Density.Enabled = True
            TextBox_Altitude.Enabled = False
            TextBox_Temperature.Enabled = False
        Else
            TextBox_Density.Enabled = False
            TextBox_Altitude.Enabled = True
            TextBox_Temperature.Enabled = True
        End If

    End Sub

    Private Sub RadioButton_Altitude_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Altitude.CheckedChanged
        ' Both radio handlers run on a switch, one for the button losing its check and one for the
        ' button gaining it. Their Enabled settings agree, so the result is the same in either
        ' order.
        If RadioButton_Altitude.Checked = True Then
            Dim ds As Double = 1.2
            Dim Temperature As Double
            Dim Altitude As Double
            Dim AirDensity As Double

            Temperature = Val(TextBox_Temperature.Text)
            Altitude = Val(TextBox_Altitude.Text)
            AirDensity = (Round(1.2 * (293.15 / (273.15 + Temperature)) * (1.0 - Altitude / 10000.0), 2))
            TextBox_Density.Text = Format(AirDensity, "0.00")
            TextBox_Density.Enabled = False
            TextBox_Altitude.Enabled = True
            TextBox_Temperature.Enabled = True
        Else
            TextBox_Density.Enabled = True
            TextBox_Altitude.Enabled = False
            TextBox_Temperature.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Shared by both boxes, so leaving either one checks altitude (0 to 4000) and then temperature
    ''' (−20 to 60). The first failure resets that box and exits without recalculating density.
    ''' </summary>
    Private Sub TextBox_Altitude_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Altitude.Leave, TextBox_Temperature.Leave
        If TextBox_Altitude.Text.Trim = "" Then
            MsgBox("Input can not be null")
            TextBox_Altitude.Text = "0"
            Exit Sub
        End If
        If Val(TextBox_Altitude.Text) < 0 Then
            MsgBox("Input undersized 0")
            TextBox_Altitude.Text = "0"
            Exit Sub
        End If
        If Val(TextBox_Altitude.Text) > 4000 Then
            MsgBox("Input oversized 4000")
            TextBox_Altitude.Text = "4000"
            Exit Sub
        End If
        If TextBox_Temperature.Text.Trim = "" Then
            MsgBox("Input can not be null")
            TextBox_Temperature.Text = "20"
            Exit Sub
        End If
        If Val(TextBox_Temperature.Text) < -20 Then
            MsgBox("Input undersized -20")
            TextBox_Temperature.Text = "-20"
            Exit Sub
        End If
        If Val(TextBox_Temperature.Text) > 60 Then
            MsgBox("Input oversized 60")
            TextBox_Temperature.Text = "60"
            Exit Sub
        End If

        Dim ds As Double = 1.2
        ' Declared as Integer, so the values read below are rounded to whole numbers before the
        ' formula. A temperature of 20.6 is used as 21.
        Dim Temperature As Integer
        Dim Altitude As Integer
        Dim AirDensity As Double

        Temperature = Val(TextBox_Temperature.Text)
        Altitude = Val(TextBox_Altitude.Text)
        ' Same density formula as the radio handlers. Example: T=0, altitude 2000 gives 1.2 ×
        ' 1.0732 × 0.8 = 1.03.
        AirDensity = (Round(1.2 * (293.15 / (273.15 + Temperature)) * (1.0 - Altitude / 10000.0), 2))
        TextBox_Density.Text = Format(AirDensity, "0.00")

    End Sub

    Private Sub TextBox_AirDensity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Density.Leave
        ' Clamps density to 0.78–1.6 and restores 1.20 when empty. A clamped value is not re-read
        ' into m_AirDensity until Update DSP is pressed.
        If TextBox_Density.Text.Trim = "" Then
            MsgBox("Input can not be null")
            TextBox_Density.Text = "1.20"
            Exit Sub
        End If
        If Val(TextBox_Density.Text) < 0.78 Then
            MsgBox("Input undersized 0.78")
            TextBox_Density.Text = "0.78"
            Exit Sub
        End If
        If Val(TextBox_Density.Text) > 1.6 Then
            MsgBox("Input oversized 1.6")
            TextBox_Density.Text = "1.6"
            Exit Sub
        End If
    End Sub

    Private Sub Button_UpdateDSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UpdateDSP.Click
        Dim Airflow, StPressure As Double

        ' Density takes effect only here. Test data is rescaled to it and only the airflow and
        ' power curves are redrawn; the efficiency and acoustic curves are left as they were.
        m_AirDensity = Val(TextBox_Density.Text)
        TestDataUpdateAsDensity(m_AirDensity)
        AddProductCurve_AirFlow()
        AddProductCurve_Power()

        Airflow = Val(TextBox_Airflow.Text)
        StPressure = Val(TextBox_StPressure.Text)

        ShowAboutDP(Airflow, StPressure)

    End Sub

    Private Sub RadioButton_SoundPowerMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_SoundPowerMode.Click, RadioButton_SoundPressureMode.Click
        Dim Airflow, StPressure As Double

        ' m_NoiseType 1 selects sound power and 2 selects sound pressure. The tab titles,
        ' parameter column 8 and octave axis title switch to the matching localized text.
        If (RadioButton_SoundPowerMode.Checked) Then
            m_NoiseType = 1
            TabPage_AcousticCurve.Text = LangConv("Form_Curve", "1161")
            TabPage_Octave.Text = LangConv("Form_Curve", "1162")
            ListView_Parameters.Columns(8).Text = LangConv("Form_Curve", "1149")
            m_ChartArea_Octave.AxisY.Title = LangConv("Form_Curve", "1156") & "[dB]"
        Else
            m_NoiseType = 2
            TabPage_AcousticCurve.Text = LangConv("Form_Curve", "1161A")
            TabPage_Octave.Text = LangConv("Form_Curve", "1162A")
            ListView_Parameters.Columns(8).Text = LangConv("Form_Curve", "1149A")
            m_ChartArea_Octave.AxisY.Title = LangConv("Form_Curve", "1156A") & "[dB]"
        End If

        ' Redraws the acoustic curve in the new mode, then refreshes the duty point so its values
        ' follow m_NoiseType.
        AddProductCurve_Acoustic_In()
        Airflow = Val(TextBox_Airflow.Text)
        StPressure = Val(TextBox_StPressure.Text)
        ShowAboutDP(Airflow, StPressure)

    End Sub

End Class
