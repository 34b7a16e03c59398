' Edits one test record in a modal dialog. The constructor stores the record in m_TestInfo, Load
' translates the labels and then fills the boxes from it, and OK parses the boxes back into
' m_TestInfo before saving through Class_MZProduct.UpdateTestInfoByTestID. The dialog closes with
' OK only when that save succeeds, so a caller can rely on an OK result to mean the edit was
' stored. Decimal values are shown in invariant format so that Val, which only accepts a dot as
' the decimal point, reads them back unchanged.
Imports System.Globalization

Public Class Dialog_TestInfoEdit
    ''' <summary>
    ''' The caller reads the edited record from this public field after the dialog closes. The
    ''' constructor replaces the initial empty record with the caller's record.
    ''' </summary>
    Public m_TestInfo As Class_MZProduct.TestInfo = New Class_MZProduct.TestInfo

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' CDate and CInt throw on empty or non-numeric text, so a bad date, voltage, frequency or
        ' temperature stops the save here, before any field of the record is changed. Val never
        ' throws: "12.5mm" gives 12.5 and "abc" gives 0.
        Dim testDate As Date
        ' These four values are parsed first, into locals, because they use the throwing
        ' conversions. The other numbers are assigned directly with Val.
        Dim voltage, frequency, temperature As Integer
        Try
            testDate = CDate(TextBox_TestDate.Text)
            voltage = CInt(TextBox_Voltage.Text)
            frequency = CInt(TextBox_Frequency.Text)
            temperature = CInt(TextBox_Temperature.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        m_TestInfo.TestID = TextBox_TestID.Text
        m_TestInfo.ProductName = TextBox_ProductName.Text
        m_TestInfo.TestDate = testDate
        m_TestInfo.Tester = TextBox_Tester.Text
        m_TestInfo.Voltage = voltage
        m_TestInfo.Frequency = frequency
        m_TestInfo.OutletSize = Val(TextBox_OutletSize.Text)
        m_TestInfo.OutletArea = Val(TextBox_OutletArea.Text)
        m_TestInfo.Temperature = temperature
        m_TestInfo.BaroPressure = Val(TextBox_Pressure.Text)
        ' Humidity is stored as an Integer, so CInt rounds the Val result. For example, "62.7" is
        ' stored as 63.
        m_TestInfo.Humidity = CInt(Val(TextBox_Humidity.Text))
        m_TestInfo.Density = Val(TextBox_Density.Text)
        m_TestInfo.Capacitor = Val(TextBox_Capacitor.Text)
        m_TestInfo.Connection = ComboBox_Connection.Text
        m_TestInfo.Memo = RichTextBox_Memo.Text
        ' Each octave-band level and the A-weighted total are read the same way. A blank box
        ' stores 0.
        m_TestInfo.Lw_B.L_Octave.F63 = Val(TextBox_Lp63.Text.Trim)
        m_TestInfo.Lw_B.L_Octave.F125 = Val(TextBox_Lp125.Text.Trim)
        m_TestInfo.Lw_B.L_Octave.F250 = Val(TextBox_Lp250.Text.Trim)
        m_TestInfo.Lw_B.L_Octave.F500 = Val(TextBox_Lp500.Text.Trim)
        m_TestInfo.Lw_B.L_Octave.F1000 = Val(TextBox_Lp1000.Text.Trim)
        m_TestInfo.Lw_B.L_Octave.F2000 = Val(TextBox_Lp2000.Text.Trim)
        m_TestInfo.Lw_B.L_Octave.F4000 = Val(TextBox_Lp4000.Text.Trim)
        m_TestInfo.Lw_B.L_Octave.F8000 = Val(TextBox_Lp8000.Text.Trim)
        m_TestInfo.Lw_B.LA = Val(TextBox_LpA.Text.Trim)
        ' A new Class_MZProduct is created for each save and used only for this update. str
        ' receives the failure message.
        Dim product As Class_MZProduct = New Class_MZProduct
        Dim str As String = ""
        ' The record is matched by the test ID, which the user cannot change because its box is
        ' read-only.
        ' A failed update is shown and the dialog stays open, so the caller never takes an edit
        ' that was not stored.
        If product.UpdateTestInfoByTestID(m_TestInfo.TestID, m_TestInfo, str) = False Then
            MsgBox(str, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Setting DialogResult is what tells ShowDialog the outcome. It is reached only after the
        ' update returns True.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' If an earlier OK attempt failed at the update, m_TestInfo already holds the typed values.
    ''' Cancel does not put the old values back.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_TestInfoEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Labels are translated before the boxes are filled. The hint set inside SetLanStr is then
        ' replaced at the next step.
        SetLanStr()
        With ComboBox_Connection
            ' Clearing first means only these six connection options are listed, whatever the
            ' designer added.
            .Items.Clear()
            .Items.AddRange(New Object() {"Y", "D", "N/A", "H-Speed", "M-Speed", "L-Speed"})
        End With

        ' This runs after SetLanStr, so the hint shown is text 1041, not 1057.
        RichTextBox_Hint.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1041", "")

        ' If the constructor was given Nothing, the boxes stay empty and the window title is left
        ' unchanged.
        If IsNothing(m_TestInfo) = False Then
            TextBox_TestID.Text = m_TestInfo.TestID
            TextBox_ProductName.Text = m_TestInfo.ProductName
            ' The date is written in the current culture's format, which is the same culture CDate
            ' uses to read it back on OK.
            TextBox_TestDate.Text = CStr(m_TestInfo.TestDate)
            TextBox_Tester.Text = m_TestInfo.Tester
            TextBox_Voltage.Text = CStr(m_TestInfo.Voltage)
            TextBox_Frequency.Text = CStr(m_TestInfo.Frequency)
            ' Invariant culture writes 0.25 as "0.25" rather than "0,25". Val would read "0,25" as
            ' 0, so this keeps the value intact when it is saved again.
            TextBox_OutletSize.Text = m_TestInfo.OutletSize.ToString(CultureInfo.InvariantCulture)
            TextBox_OutletArea.Text = m_TestInfo.OutletArea.ToString(CultureInfo.InvariantCulture)
            TextBox_Temperature.Text = CStr(m_TestInfo.Temperature)
            TextBox_Pressure.Text = m_TestInfo.BaroPressure.ToString(CultureInfo.InvariantCulture)
            TextBox_Humidity.Text = CStr(m_TestInfo.Humidity)
            TextBox_Density.Text = m_TestInfo.Density.ToString(CultureInfo.InvariantCulture)
            TextBox_Capacitor.Text = m_TestInfo.Capacitor.ToString(CultureInfo.InvariantCulture)
            ComboBox_Connection.Text = m_TestInfo.Connection
            RichTextBox_Memo.Text = m_TestInfo.Memo
            TextBox_Lp63.Text = m_TestInfo.Lw_B.L_Octave.F63.ToString(CultureInfo.InvariantCulture)
            TextBox_Lp125.Text = m_TestInfo.Lw_B.L_Octave.F125.ToString(CultureInfo.InvariantCulture)
            TextBox_Lp250.Text = m_TestInfo.Lw_B.L_Octave.F250.ToString(CultureInfo.InvariantCulture)
            TextBox_Lp500.Text = m_TestInfo.Lw_B.L_Octave.F500.ToString(CultureInfo.InvariantCulture)
            TextBox_Lp1000.Text = m_TestInfo.Lw_B.L_Octave.F1000.ToString(CultureInfo.InvariantCulture)
            TextBox_Lp2000.Text = m_TestInfo.Lw_B.L_Octave.F2000.ToString(CultureInfo.InvariantCulture)
            TextBox_Lp4000.Text = m_TestInfo.Lw_B.L_Octave.F4000.ToString(CultureInfo.InvariantCulture)
            TextBox_Lp8000.Text = m_TestInfo.Lw_B.L_Octave.F8000.ToString(CultureInfo.InvariantCulture)
            TextBox_LpA.Text = m_TestInfo.Lw_B.LA.ToString(CultureInfo.InvariantCulture)
            ' The title is the translated prefix followed by the record's test ID, so it names the
            ' record being edited.
            Me.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1042", "") & m_TestInfo.TestID
        End If
    End Sub

    ''' <summary>
    ''' The record must be passed in before Load runs, because Load fills the controls from
    ''' m_TestInfo.
    ''' </summary>
    Public Sub New(ByVal TestInfo As Class_MZProduct.TestInfo)
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        m_TestInfo = TestInfo
    End Sub

    ''' <summary>
    ''' Each caption is looked up by this dialog's section name and a numeric key. The trailing
    ''' comments give the Chinese text that each key stands for.
    ''' </summary>
    Private Sub SetLanStr()
        Label_testID.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1043", "") '"试验编号："
        Label_productname.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1044", "") '"产品名称："
        Label_date.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1045", "") '"试验日期："
        Label_tester.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1046", "") '"测试员："
        Label_voltage.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1047", "") '"测试电压(VAC)："
        Label_frequency.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1048", "") '"工频(Hz)："
        Label_outletsize.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1049", "") '"出口尺寸(mm)："
        Label_outletarea.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1050", "") '"出风面积(㎡)："
        Label_temperature.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1051", "") '"进风温度(℃)："
        Label_BaroPressure.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1052", "") '"大气压力(kPa)："
        Label_humidity.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1053", "") '"相对湿度(%)："
        Label_density.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1054", "") '"空气密度(kg/m³)："
        Label_capacitor.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1055", "") '"电容(uF)："
        Label_Connection.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1056", "") '"连接方式/控制电压(V)："
        RichTextBox_Hint.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1057", "")
        OK_Button.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1058", "") '"确定"
        Cancel_Button.Text = Class_LanguageString.LangConv("Dialog_TestInfoEdit", "1059", "") '"取消"
    End Sub
End Class
