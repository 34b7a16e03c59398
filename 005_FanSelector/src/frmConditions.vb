Imports Drabetec.Cheetah2

''' <summary>
''' Air conditions of a selection (frmSystemBalance's density button): operating temperature,
''' altitude and a density override (0: density computed from the other two). OK hands back
''' a new Conditions with the values entered; Cancel leaves Conditions as given.
''' </summary>
Public Class frmConditions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits a selection's air conditions in a modal dialog. The caller sets Conditions before
    ''' showing the form and reads it back after an OK result. Load fills the three boxes from it,
    ''' using a new default Conditions when none was given. OK replaces it with a new Conditions
    ''' built from the boxes, while Cancel closes through its DialogResult and leaves the field as
    ''' it was. Values always come back in °C and metres, whatever units the incoming Conditions
    ''' used.
    ''' </summary>
    Public Conditions As Conditions

    Friend WithEvents lblTemperature As New Label With {.Name = "lblTemperature", .Text = "Temperature (°C):", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents txtTemperature As New NumericUpDown With {.Name = "txtTemperature", .Location = New Point(160, 12), .Minimum = -100, .Maximum = 1000, .DecimalPlaces = 1}
    Friend WithEvents lblAltitude As New Label With {.Name = "lblAltitude", .Text = "Altitude (m):", .Location = New Point(12, 45), .AutoSize = True}
    Friend WithEvents txtAltitude As New NumericUpDown With {.Name = "txtAltitude", .Location = New Point(160, 42), .Minimum = -500, .Maximum = 10000}
    Friend WithEvents lblDensity As New Label With {.Name = "lblDensity", .Text = "Density override (kg/m³):", .Location = New Point(12, 75), .AutoSize = True}
    ''' <summary>
    ''' The minimum is left at the NumericUpDown default of 0, which is the value meaning "compute
    ''' density from temperature and altitude". Overrides are entered in steps of 0.001.
    ''' </summary>
    Friend WithEvents txtDensity As New NumericUpDown With {.Name = "txtDensity", .Location = New Point(160, 72), .Maximum = 100, .DecimalPlaces = 3, .Increment = 0.001D}
    Friend WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .Location = New Point(160, 110)}
    Friend WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New Point(240, 110), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Controls.AddRange(New Control() {lblTemperature, txtTemperature, lblAltitude, txtAltitude, lblDensity, txtDensity, btnOK, btnCancel})
        Name = "frmConditions"
        Text = "Conditions"
        FormBorderStyle = FormBorderStyle.FixedDialog
        AcceptButton = btnOK
        CancelButton = btnCancel
        ClientSize = New Size(330, 145)
    End Sub

    Private Sub frmConditions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        clsLanguageEngine.ProcessLanguage(Me)
        If Conditions Is Nothing Then Conditions = New Conditions
        ' The metric getters make the boxes match their °C and m labels. Assigning a value outside
        ' a box's Minimum..Maximum throws ArgumentOutOfRangeException, for example 1200 °C in
        ' txtTemperature.
        txtTemperature.Value = CDec(Conditions.MetricOperatingTemperature)
        txtAltitude.Value = CDec(Conditions.MetricAltitude)
        txtDensity.Value = CDec(Conditions.CalculatedDensityOverride)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' A fresh object is built, so the caller's original Conditions is not changed. Both units
        ' are set explicitly because the boxes hold metric values.
        Dim entered As New Conditions
        entered.OperatingTemperature = txtTemperature.Value
        entered.TemperatureUnit = Constants.TemperatureUnit.DegreeC
        entered.Altitude = txtAltitude.Value
        entered.AltitudeUnit = Constants.DistanceUnit.duM
        entered.CalculatedDensityOverride = txtDensity.Value
        Conditions = entered
        ' Setting DialogResult closes the modal form, and ShowDialog then returns OK.
        DialogResult = DialogResult.OK
    End Sub

End Class
