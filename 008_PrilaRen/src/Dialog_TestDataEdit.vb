''' <summary>
''' A modal editor for one test record: the constructor stores the record, Load shows its values in
''' text boxes, and OK parses the boxes back into that same object before asking the global fan
''' store to save it by its ID. The dialog closes with OK only after that save reports success;
''' otherwise it shows the store's error text and stays open. Cancel closes without touching the
''' record.
''' </summary>
Public Class Dialog_TestDataEdit

    ''' <summary>
    ''' Holds a reference to the caller's record rather than a copy, so edits made on OK are visible
    ''' to the caller even if the save later fails.
    ''' </summary>
    Public m_TestData As Class_MZProduct.TestData = Nothing

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Val reads the leading numeric part of the text and yields 0 when none is found, e.g.
        ' "12abc" gives 12. CInt throws on text that is not a number and rounds halves to even,
        ' e.g. "2.5" gives 2.
        With m_TestData
            .TestDataID = TextBox_DataID.Text
            .Voltage = Val(TextBox_Voltage.Text)
            .Frequency = CInt(TextBox_Frequency.Text)
            .Current = Val(TextBox_Current.Text)
            .Power = CInt(TextBox_Power.Text)
            .Speed = CInt(TextBox_Speed.Text)
            .AirFlow = CInt(TextBox_Airflow.Text)
            .StPressure = CInt(TextBox_StPressure.Text)
            .DnPressure = CInt(TextBox_DnPressure.Text)
            .TotalPressure = CInt(TextBox_TotalPressure.Text)
            .PressureDifference = CInt(TextBox_PressureDif.Text)
            .NozzleSize = TextBox_NozzleSize.Text

            .Lp_In.L_Octave.F63 = Val(TextBox_Lp63_In.Text)
            .Lp_In.L_Octave.F125 = Val(TextBox_Lp125_In.Text)
            .Lp_In.L_Octave.F250 = Val(TextBox_Lp250_In.Text)
            .Lp_In.L_Octave.F500 = Val(TextBox_Lp500_In.Text)
            .Lp_In.L_Octave.F1000 = Val(TextBox_Lp1000_In.Text)
            .Lp_In.L_Octave.F2000 = Val(TextBox_Lp2000_In.Text)
            .Lp_In.L_Octave.F4000 = Val(TextBox_Lp4000_In.Text)
            .Lp_In.L_Octave.F8000 = Val(TextBox_Lp8000_In.Text)
            .Lp_In.LA = Val(TextBox_LpA_In.Text)

            .Lp_Out.L_Octave.F63 = Val(TextBox_Lp63_Out.Text)
            .Lp_Out.L_Octave.F125 = Val(TextBox_Lp125_Out.Text)
            .Lp_Out.L_Octave.F250 = Val(TextBox_Lp250_Out.Text)
            .Lp_Out.L_Octave.F500 = Val(TextBox_Lp500_Out.Text)
            .Lp_Out.L_Octave.F1000 = Val(TextBox_Lp1000_Out.Text)
            .Lp_Out.L_Octave.F2000 = Val(TextBox_Lp2000_Out.Text)
            .Lp_Out.L_Octave.F4000 = Val(TextBox_Lp4000_Out.Text)
            .Lp_Out.L_Octave.F8000 = Val(TextBox_Lp8000_Out.Text)
            .Lp_Out.LA = Val(TextBox_LpA_Out.Text)

            ' Wrapping Val inside CInt means an empty or non-numeric box becomes 0 instead of
            ' throwing, and "3.7" becomes 4.
            .AuxFan = CInt(Val(TextBox_AuxFan.Text.Trim()))
        End With
        Dim strError As String = ""
        ' The ID used as the save key is taken from the edited text box, so changing it points the
        ' update at a different record. The store fills strError when it returns False.
        If Not MyGlobal.g_MZFan.UpdateTestDataByID(m_TestData.TestDataID, m_TestData, strError) Then
            MsgBox(strError, MsgBoxStyle.Exclamation)
            Return
        End If

        ' Setting DialogResult only on this path lets a caller of ShowDialog treat OK as a
        ' confirmed save.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves m_TestData as it was, because only the OK handler writes to it.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_TestDataEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Captions are set before the values are filled, and this runs whether or not a record was
        ' supplied.
        SetLanStr()

        ' When no record was passed, the boxes stay empty and only the captions are set.
        If (Not IsNothing(m_TestData)) Then
            With m_TestData
                TextBox_DataID.Text = .TestDataID
                ' Numeric fields are implicitly converted to text here, so their display follows
                ' the current culture's number format.
                TextBox_Voltage.Text = .Voltage
                TextBox_Frequency.Text = .Frequency
                TextBox_Current.Text = .Current
                TextBox_Power.Text = .Power
                TextBox_Speed.Text = .Speed
                TextBox_Airflow.Text = .AirFlow
                TextBox_StPressure.Text = .StPressure
                TextBox_DnPressure.Text = .DnPressure
                TextBox_TotalPressure.Text = .TotalPressure
                TextBox_PressureDif.Text = .PressureDifference
                TextBox_NozzleSize.Text = .NozzleSize

                TextBox_Lp63_In.Text = .Lp_In.L_Octave.F63
                TextBox_Lp125_In.Text = .Lp_In.L_Octave.F125
                TextBox_Lp250_In.Text = .Lp_In.L_Octave.F250
                TextBox_Lp500_In.Text = .Lp_In.L_Octave.F500
                TextBox_Lp1000_In.Text = .Lp_In.L_Octave.F1000
                TextBox_Lp2000_In.Text = .Lp_In.L_Octave.F2000
                TextBox_Lp4000_In.Text = .Lp_In.L_Octave.F4000
                TextBox_Lp8000_In.Text = .Lp_In.L_Octave.F8000
                TextBox_LpA_In.Text = .Lp_In.LA

                TextBox_Lp63_Out.Text = .Lp_Out.L_Octave.F63
                TextBox_Lp125_Out.Text = .Lp_Out.L_Octave.F125
                TextBox_Lp250_Out.Text = .Lp_Out.L_Octave.F250
                TextBox_Lp500_Out.Text = .Lp_Out.L_Octave.F500
                TextBox_Lp1000_Out.Text = .Lp_Out.L_Octave.F1000
                TextBox_Lp2000_Out.Text = .Lp_Out.L_Octave.F2000
                TextBox_Lp4000_Out.Text = .Lp_Out.L_Octave.F4000
                TextBox_Lp8000_Out.Text = .Lp_Out.L_Octave.F8000
                TextBox_LpA_Out.Text = .Lp_Out.LA

                TextBox_AuxFan.Text = .AuxFan
            End With
        End If
    End Sub

    ''' <summary>
    ''' Stores the given record after InitializeComponent, so the field is already set by the time
    ''' Load runs.
    ''' </summary>
    Public Sub New(ByVal TestData As Class_MZProduct.TestData)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        m_TestData = TestData
    End Sub

    ''' <summary>
    ''' Looks up each caption by this form's name and a numeric key, passing an empty string as the
    ''' third argument to LangConv.
    ''' </summary>
    Private Sub SetLanStr()
        Const FORM_NAME As String = "Dialog_TestDataEdit"
        Me.Text = Class_LanguageString.LangConv(FORM_NAME, "1021", "")
        Label_DataID.Text = Class_LanguageString.LangConv(FORM_NAME, "1022", "")
        Label_Voltage.Text = Class_LanguageString.LangConv(FORM_NAME, "1023", "")
        Label_Frequency.Text = Class_LanguageString.LangConv(FORM_NAME, "1024", "")
        Label_Current.Text = Class_LanguageString.LangConv(FORM_NAME, "1025", "")
        Label_Power.Text = Class_LanguageString.LangConv(FORM_NAME, "1026", "")
        Label_Speed.Text = Class_LanguageString.LangConv(FORM_NAME, "1027", "")
        Label_Airflow.Text = Class_LanguageString.LangConv(FORM_NAME, "1028", "")
        Label_StPressure.Text = Class_LanguageString.LangConv(FORM_NAME, "1029", "")
        Label_DnPressure.Text = Class_LanguageString.LangConv(FORM_NAME, "1030", "")
        Label_TotalPressure.Text = Class_LanguageString.LangConv(FORM_NAME, "1031", "")
        Label_PressureDif.Text = Class_LanguageString.LangConv(FORM_NAME, "1032", "")
        Label_Nozzle.Text = Class_LanguageString.LangConv(FORM_NAME, "1033", "")
        OK_Button.Text = Class_LanguageString.LangConv(FORM_NAME, "1034", "")
        Cancel_Button.Text = Class_LanguageString.LangConv(FORM_NAME, "1035", "")
    End Sub
End Class
