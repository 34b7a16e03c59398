Imports Xunit

''' <summary>
''' Configuration (J16): units, language, motor defaults, printout address and clipboard
''' columns saved and kept at the next start; Close discards; a language change relabels the
''' open forms.
''' </summary>
Public Class ConfigurationTests

    Private Shared ReadOnly Columns() As String = {"Fan Type", "Fan Ref", "Product Code", "Fan Speed in RPM", "Sound Level", "Rated Power", "Absorbed Power", "Fan Total Efficiency", "Motor Frame", "Electrical Details", "Requested Flow"}

    Friend Shared Function OpenConfiguration() As frmConfiguration
        Program.Start().btnConfiguration.PerformClick()
        Dim configuration As frmConfiguration = Program.Forms.frmConfiguration
        Program.Pump(Function() configuration.Visible)
        Return configuration
    End Function

    Private Shared Sub Save(ByVal Configuration As frmConfiguration)
        Configuration.btnSave.PerformClick()
        Program.Pump(Function() Configuration.IsDisposed)
    End Sub

    <Fact>
    Public Sub SavedChoicesAreKeptAtTheNextStart()
        Program.Start()
        Program.Settings.Reset()
        Dim configuration As frmConfiguration = OpenConfiguration()
        ' No stored column list yet: the default columns, all checked.
        Assert.Equal(Columns, Enumerable.Range(0, configuration.lstClipboard.Items.Count).Select(Function(i) CStr(configuration.lstClipboard.Items(i).Value)).ToArray())

        configuration.cmbUnitPreset.SelectedIndex = 1
        configuration.chk2Pole.Checked = True
        configuration.chk4Pole.Checked = False
        configuration.cmbMotorHz.SelectedIndex = 1
        ' The first column removed and added back (at the end); the second unchecked.
        configuration.lstClipboard.SelectedIndex = 0
        Program.Click(configuration.btnDelete)
        Program.Click(configuration.btnAdd)
        configuration.lstClipboard.Items(0).CheckState = CheckState.Unchecked
        ' Without a licence the printout address is the licence's, and locked.
        Assert.False(configuration.txtAddress1.Enabled)
        Assert.Equal("EXAMPLE VENTILATION SYSTEMS LTD.", configuration.txtAddress1.Text)
        Save(configuration)

        ' The next start reads them back from the stored settings.
        Program.Settings.Reload()
        Assert.Equal(3, Program.Settings.VolumeUnit)
        Assert.Equal(3, Program.Settings.PressureUnit)
        Assert.Equal(1, Program.Settings.PowerUnit)
        Assert.Equal(1, Program.Settings.TemperatureUnit)
        Assert.Equal(1, Program.Settings.DistanceUnit)
        ' The sound distance follows the unit: 1.5 m is 4.92 ft, kept unrounded.
        Assert.Equal(1.5 / 0.3048, Program.Settings.SoundDistance, 4)
        Assert.True(Program.Settings.Motor2Pole)
        Assert.False(Program.Settings.Motor4Pole)
        Assert.Equal(1, Program.Settings.MotorFrequency)
        Assert.Equal("EXAMPLE VENTILATION SYSTEMS LTD.", Program.Settings.Address1)
        Dim expected As String() = Columns.Skip(1).Concat({Columns(0)}).ToArray()
        Assert.Equal(expected, Program.Settings.ClipboardHeadings.Cast(Of String)().ToArray())
        Assert.Equal(expected.Skip(1).ToArray(), Program.Settings.ClipboardSelections.Cast(Of String)().ToArray())

        configuration = OpenConfiguration()
        Assert.Equal(CShort(3), configuration.cmbVolumeUnit.EditValue)
        Assert.Equal(1, configuration.cmbUnitPreset.SelectedIndex)
        Assert.True(configuration.chk2Pole.Checked)
        Assert.Equal(expected, Enumerable.Range(0, configuration.lstClipboard.Items.Count).Select(Function(i) CStr(configuration.lstClipboard.Items(i).Value)).ToArray())
        Assert.Equal(CheckState.Unchecked, configuration.lstClipboard.Items(0).CheckState)
        Assert.Equal(CheckState.Checked, configuration.lstClipboard.Items(1).CheckState)
        configuration.btnClose.PerformClick()
        Program.Settings.Reset()
    End Sub

    ''' <summary>
    ''' Imperial volume, pressure, temperature and distance with power in kW and velocity in m/s
    ''' (unit 0) match no preset: the loaded power and velocity units are kept and saved as they were.
    ''' </summary>
    <Fact>
    Public Sub UnitsMatchingNoPresetAreKept()
        Program.Start()
        Program.Settings.Reset()
        Program.Settings.VolumeUnit = 3
        Program.Settings.PressureUnit = 3
        Program.Settings.TemperatureUnit = 1
        Program.Settings.DistanceUnit = 1
        Program.Settings.PowerUnit = 0
        Program.Settings.VelocityUnit = 0
        Dim configuration As frmConfiguration = OpenConfiguration()
        Assert.Equal(CShort(0), configuration.cmbPowerUnit.EditValue)
        Save(configuration)
        Program.Settings.Reload()
        Assert.Equal(3, Program.Settings.VolumeUnit)
        Assert.Equal(0, Program.Settings.PowerUnit)
        Assert.Equal(0, Program.Settings.VelocityUnit)
        Program.Settings.Reset()
    End Sub

    <Fact>
    Public Sub CloseDiscardsTheChanges()
        Program.Start()
        Program.Settings.Reset()
        Dim configuration As frmConfiguration = OpenConfiguration()
        configuration.cmbUnitPreset.SelectedIndex = 1
        configuration.chk8Pole.Checked = True
        Program.Click(configuration.btnAdd)
        configuration.btnClose.PerformClick()
        Program.Pump(Function() configuration.IsDisposed)
        Program.Settings.Reload()
        Assert.Equal(1, Program.Settings.VolumeUnit)
        Assert.False(Program.Settings.Motor8Pole)
        Assert.Null(Program.Settings.ClipboardHeadings)
    End Sub

    <Fact>
    Public Sub LanguageChangeRelabelsTheOpenForms()
        Dim main As frmMain = Program.Start()
        ' German texts for two labels, brought in as the language import does.
        Dim sheet As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(sheet, LanguageTests.Sheet({"fDesktopLabel", "fWord", "fGerman"},
                                                        {"frmMain.btnConfiguration", "Configuration", "Konfiguration"},
                                                        {"frmFanSizingProducts.lblPleaseSelectAProduct", "Please Select a Product", "Bitte wählen Sie ein Produkt"}))
        clsLanguageEngine.ImportLanguages(sheet)
        IO.File.Delete(sheet)
        Dim products As frmFanSizingProducts = Program.Forms.frmFanSizingProducts

        Dim configuration As frmConfiguration = OpenConfiguration()
        configuration.cmbLanguage.EditValue = 3
        Save(configuration)
        Program.Settings.Reload()
        Assert.Equal(3, Program.Settings.Language)
        Assert.Equal("Konfiguration", main.btnConfiguration.Caption)
        Assert.Equal("Bitte wählen Sie ein Produkt", products.lblPleaseSelectAProduct.Text)
        ' A text the language has no entry for keeps its design text.
        Assert.Equal("Projects", main.btnProjects.Caption)

        configuration = OpenConfiguration()
        configuration.cmbLanguage.EditValue = 1
        Save(configuration)
        Assert.Equal("Configuration", main.btnConfiguration.Caption)
        Assert.Equal("Please Select a Product", products.lblPleaseSelectAProduct.Text)
    End Sub

End Class
