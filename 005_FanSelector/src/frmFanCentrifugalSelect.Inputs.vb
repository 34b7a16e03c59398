' Runs the input side of the centrifugal fan selection form. On load, it translates the form's
' text, fills the volume and pressure unit lookups from the units table, sets the inputs from
' saved user settings and then applies licence flags. The order matters: the lookups are bound
' before ResetInputs gives them values. SetDuty lets other code fill in a duty and run a
' selection. Chosen result nodes are sent on to the project form or the technical form.
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Drabetec.Cheetah2.ObnoNia.dbRALVOTROTableAdapters

Partial Public Class frmFanCentrifugalSelect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that handlers in the class can use Handles on this object's events.
    ''' </summary>
    Private WithEvents RALVOTRO As New Selection

    Public Sub ResetPermissions()
        ' IIf evaluates both branches and returns an Object, which is converted to the visibility
        ' enum. The button is hidden when the AllowProjects licence flag is false.
        btnAddToProject.Visibility = IIf(frmMain.Licence("AllowProjects").AsBoolean(True), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        ' With the control disabled, the brand picked by ResetInputs from the saved settings stays
        ' fixed.
        cmbMotorBrand.Enabled = frmMain.Licence("CanUserChangeMotorBrand").AsBoolean(True)
    End Sub

    Public Sub UpdateLanguages()
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub

    Private Sub GridToProject()
        Try
            ' The Finally block puts the arrow cursor back even if a cast or AddFan throws partway
            ' through the selection.
            Cursor.Current = Cursors.WaitCursor

            ' Each selected node's Tag must hold an RALVOTROFan, or DirectCast throws.
            For i As Integer = 0 To trResults.Selection.Count - 1
                Dim fan As RALVOTROFan = DirectCast(trResults.Selection(i).Tag, RALVOTROFan)
                Metrics.Record(Metrics.ElementType.FanAddedToProject, fan.SKU)
                frmProject.AddFan(fan)
                ' This sits inside the loop, so it runs once for each selected fan, after that fan
                ' has been logged and added.
                clsGlobal.SwitchForm(frmProject)
            Next

        Finally
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

    Private Sub GridToTechnical()
        ' With no focused node there is no Tag to read, so the method returns before it touches
        ' FocusedNode.Tag.
        If trResults.FocusedNode Is Nothing Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            ' SKU is read late-bound from the Object Tag, before the cast on the next line.
            Metrics.Record(Metrics.ElementType.FanView, trResults.FocusedNode.Tag.SKU)
            frmTechnical.ProcessFan(DirectCast(trResults.FocusedNode.Tag, RALVOTROFan))
            clsGlobal.SwitchForm(frmTechnical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub ResetInputs()
        ' Converted to Short, as in SetDuty, so both paths give the lookup values of the same
        ' type.
        cmbVolumeUnit.EditValue = CShort(My.Settings.VolumeUnit)
        cmbPressureUnit.EditValue = CShort(My.Settings.PressureUnit)
        radPressureType.SelectedIndex = My.Settings.PressureType
        txtSoundDistance.Value = My.Settings.SoundDistance
        lblSoundDistanceUnit.Text = Drabetec.Cheetah2.Conversion.DistanceUnitToString(My.Settings.DistanceUnit, Nothing)
        radPropergationType.SelectedIndex = My.Settings.SoundPropagationType

        txtServiceFactor.Value = My.Settings.MotorServiceFactor

        cmbHz.SelectedIndex = My.Settings.MotorFrequency

        cmbMotorBrand.EditValue = My.Settings.MotorBrand
        ' A saved brand that isn't in the list leaves ItemIndex at -1. In that case the first
        ' brand is selected.
        If cmbMotorBrand.ItemIndex = -1 Then cmbMotorBrand.ItemIndex = 0

        lblTemperatureUnit.Text = Drabetec.Cheetah2.Conversion.TemperatureUnitToString(My.Settings.TemperatureUnit, Nothing)
        ' Sets the default temperature to 20 °C, or 68 °F, which is the same value (20 × 9/5 +
        ' 32). For any other unit, txtTemp keeps its current value.
        Select Case My.Settings.TemperatureUnit
            Case Drabetec.Cheetah2.Constants.TemperatureUnit.C : txtTemp.Value = 20
            Case Drabetec.Cheetah2.Constants.TemperatureUnit.F : txtTemp.Value = 68
        End Select

        lblAltitudeUnit.Text = Drabetec.Cheetah2.Conversion.DistanceUnitToString(My.Settings.DistanceUnit, Nothing)
        txtAltitude.Value = 0

        btnCCW90.Checked = True
    End Sub

    Private Sub frmFanCentrifugalSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateLanguages()

        ' The source and columns are cleared first, so running this again does not add duplicate
        ' columns.
        With cmbVolumeUnit.Properties
            .DataSource = Nothing
            .Columns.Clear()

            Using ta As New dbRALVOTROTableAdapters.tUnitsTableAdapter
                Dim tU As dbRALVOTRO.tUnitsDataTable = ta.GetDataByUnitType("VOLUME")
                .DataSource = tU
                ' The popup gets one row per unit, so the whole list shows without scrolling.
                .DropDownRows = tU.Count
            End Using
            .DisplayMember = "fUnitText"
            .ValueMember = "fUnitId"

            Dim col As DevExpress.XtraEditors.Controls.LookUpColumnInfo
            col = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitText")
            col.Visible = True
            .Columns.Add(col)

            ' The id column is hidden: it supplies EditValue, while fUnitText is the text the user
            ' sees.
            col = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitId")
            col.Visible = False
            .Columns.Add(col)

            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New System.Drawing.Size(50, 30)
        End With

        With cmbPressureUnit.Properties
            .DataSource = Nothing
            .Columns.Clear()

            Using ta As New dbRALVOTROTableAdapters.tUnitsTableAdapter
                Dim tU As dbRALVOTRO.tUnitsDataTable = ta.GetDataByUnitType("PRESSURE")
                .DataSource = tU
                .DropDownRows = tU.Count
            End Using
            .DisplayMember = "fUnitText"
            .ValueMember = "fUnitId"

            Dim col As DevExpress.XtraEditors.Controls.LookUpColumnInfo
            col = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitText")
            col.Visible = True
            .Columns.Add(col)

            col = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitId")
            col.Visible = False
            .Columns.Add(col)

            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New System.Drawing.Size(50, 30)
        End With

        ' Runs after both lookups are bound, so the unit values it sets can match rows.
        ResetInputs()

        scrollProducts.HorizontalScroll.Visible = False

        ResetPermissions()

    End Sub

    Public Sub SetDuty(ByVal volume As Single, ByVal pressure As Single, ByVal volumeunit As Drabetec.Cheetah2.Constants.VolumeUnit, ByVal pressureunit As Drabetec.Cheetah2.Constants.PressureUnit, ByVal pressuretype As Drabetec.Cheetah2.Constants.PressureType)
        ' The Single values are converted to text using the current culture.
        txtVolume.Text = volume
        txtPressure.Text = pressure
        cmbVolumeUnit.EditValue = CShort(volumeunit)
        cmbPressureUnit.EditValue = CShort(pressureunit)
        ' The enum's numeric value is used as the radio item index.
        radPressureType.SelectedIndex = pressuretype

        ' Runs the select button's Click handler, so the selection happens as if the user had
        ' clicked it.
        btnSelect.PerformClick()
    End Sub
End Class
