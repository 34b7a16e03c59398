' Loads the configuration form's lookup lists and fields from the application settings, writes
' them back on save, and keeps the unit preset, the sound distance and the clipboard column list
' consistent while the user edits. The Load handler fills the unit, language and motor brand
' combos first. LoadSettings then copies stored values into the controls, and CheckUnits picks the
' matching preset. Unit edits raise cmbUnits_EditValueChanged, which re-runs CheckUnits unless the
' ComboChange flag shows that cmbUnitPreset_SelectedIndexChanged is itself rewriting the units,
' and which converts the sound distance when the distance unit changes. OldDistanceUnit is the
' state shared by loading and that handler. btnSave copies every control back, saves, and
' refreshes the language engine when the language changed.
Imports Drabetec.Cheetah2.ObnoNia.dbRALVOTROTableAdapters
Imports Drabetec.Cheetah2.ObnoNia
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System.IO
Imports Drabetec.Cheetah2

Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

#Region "Form handling"

    ''' <summary>
    ''' Order matters here. The combos get their data sources before LoadSettings sets their
    ''' EditValue, so stored ids can be found in the lists. CheckUnits runs last, so the preset
    ''' shown reflects the units just loaded.
    ''' </summary>
    Private Sub frmConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        UpdateLanguages()

        '=====================================================================
        'Initialise the drop down combos
        '=====================================================================
        Using adoUnits As New tUnitsTableAdapter
            cmbVolumeUnit.Properties.DataSource = Nothing
            With cmbVolumeUnit.Properties
                .Columns.Clear()
                ' Only rows of this unit type are offered. The user sees fUnitText while EditValue
                ' holds fUnitId, which is the value that LoadSettings, CheckUnits and the preset
                ' handler assign and compare. The same block repeats below for pressure, power and
                ' velocity with their own unit types.
                .DataSource = adoUnits.GetDataByUnitType("VOLUME")
                .DisplayMember = "fUnitText"
                .ValueMember = "fUnitId"
                Dim codeColumn As LookUpColumnInfo
                codeColumn = New LookUpColumnInfo("fUnitText")
                codeColumn.Visible = True
                .Columns.Add(codeColumn)
                ' The id column is added but hidden, so the popup lists only the unit text.
                codeColumn = New LookUpColumnInfo("fUnitId")
                codeColumn.Visible = False
                .Columns.Add(codeColumn)
                .ShowHeader = False
                .ShowFooter = False
                .PopupWidth = 50
                .PopupFormMinSize = New System.Drawing.Size(50, 30)
            End With
        End Using

        Using adoUnits As New tUnitsTableAdapter
            cmbPressureUnit.Properties.DataSource = Nothing
            With cmbPressureUnit.Properties
                .Columns.Clear()
                .DataSource = adoUnits.GetDataByUnitType("PRESSURE")
                .DisplayMember = "fUnitText"
                .ValueMember = "fUnitId"
                Dim codeColumn As LookUpColumnInfo
                codeColumn = New LookUpColumnInfo("fUnitText")
                codeColumn.Visible = True
                .Columns.Add(codeColumn)
                codeColumn = New LookUpColumnInfo("fUnitId")
                codeColumn.Visible = False
                .Columns.Add(codeColumn)
                .ShowHeader = False
                .ShowFooter = False
                .PopupWidth = 50
                .PopupFormMinSize = New System.Drawing.Size(50, 30)
            End With
        End Using

        Using adoUnits As New tUnitsTableAdapter
            cmbPowerUnit.Properties.DataSource = Nothing
            With cmbPowerUnit.Properties
                .Columns.Clear()
                .DataSource = adoUnits.GetDataByUnitType("POWER")
                .DisplayMember = "fUnitText"
                .ValueMember = "fUnitId"
                Dim codeColumn As LookUpColumnInfo
                codeColumn = New LookUpColumnInfo("fUnitText")
                codeColumn.Visible = True
                .Columns.Add(codeColumn)
                codeColumn = New LookUpColumnInfo("fUnitId")
                codeColumn.Visible = False
                .Columns.Add(codeColumn)
                .ShowHeader = False
                .ShowFooter = False
                .PopupWidth = 50
                .PopupFormMinSize = New System.Drawing.Size(50, 30)
            End With
        End Using

        Using adoUnits As New tUnitsTableAdapter
            cmbVelocityUnit.Properties.DataSource = Nothing
            With cmbVelocityUnit.Properties
                .Columns.Clear()
                .DataSource = adoUnits.GetDataByUnitType("VELOCITY")
                .DisplayMember = "fUnitText"
                .ValueMember = "fUnitId"
                Dim codeColumn As LookUpColumnInfo
                codeColumn = New LookUpColumnInfo("fUnitText")
                codeColumn.Visible = True
                .Columns.Add(codeColumn)
                codeColumn = New LookUpColumnInfo("fUnitId")
                codeColumn.Visible = False
                .Columns.Add(codeColumn)
                .ShowHeader = False
                .ShowFooter = False
                .PopupWidth = 50
                .PopupFormMinSize = New System.Drawing.Size(50, 30)
            End With
        End Using

        Using taLanguages As New tLexiconLanguageTableAdapter
            Using dtLanguages As New dbRALVOTRO.tLexiconLanguageDataTable
                Try
                    taLanguages.Fill(dtLanguages)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                Dim imageSelectedCollection As New ImageCollection()
                imageSelectedCollection.ImageSize = New Size(48, 48)
                cmbLanguage.Properties.LargeImages = imageSelectedCollection
                ' One image is added for each row, falling back to noimage.png when the flag file
                ' is absent, so image index i lines up with row i and with item i. For example, if
                ' row 2 has no flag file, image 2 is the placeholder and item 2 still points at
                ' image 2.
                For i As Integer = 0 To dtLanguages.Count - 1
                    If File.Exists(Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Images/Flags/" & dtLanguages.Item(i).fFlag)) Then
                        imageSelectedCollection.AddImage(Image.FromFile(Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Images/Flags/" & dtLanguages.Item(i).fFlag)))
                    Else
                        Dim location As String = Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Images/Flags/noimage.png")
                        imageSelectedCollection.AddImage(Image.FromFile(location))
                    End If
                    ' The item text is fLanguage and its value is fLanguageKey, so
                    ' cmbLanguage.EditValue and My.Settings.Language hold the key, not the display
                    ' name.
                    cmbLanguage.Properties.Items.Add(New ImageComboBoxItem(dtLanguages.Item(i).fLanguage, dtLanguages.Item(i).fLanguageKey, i))
                Next
            End Using
        End Using

        '=====================================================================
        'Motor Brand combo
        '=====================================================================
        With cmbMotorBrand.Properties
            .DataSource = Nothing
            .Columns.Clear()
            Dim codeColumn As LookUpColumnInfo
            Using adoBrands As New vMotorBrandsTableAdapter
                Dim Data As dbRALVOTRO.vMotorBrandsDataTable = adoBrands.GetData
                .DataSource = Data
                ' DropDownRows is set to the brand count so that the whole list shows without
                ' scrolling.
                .DropDownRows = Data.Count
            End Using
            .DisplayMember = "fBrand"
            ' The brand name is both the display and the value, so My.Settings.MotorBrand stores
            ' the brand text itself.
            .ValueMember = "fBrand"
            codeColumn = New LookUpColumnInfo("fBrand")
            codeColumn.Visible = True
            .Columns.Add(codeColumn)
            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New System.Drawing.Size(50, 30)
        End With

        '=====================================================================
        'Initialise the other fields
        '=====================================================================
        LoadSettings()

        CheckUnits()

    End Sub

#End Region

#Region "Form settings"

    ''' <summary>
    ''' Copies the stored settings into the controls. These assignments raise the controls' change
    ''' events, including cmbUnits_EditValueChanged, so the order of the unit lines matters. The
    ''' licence labels and ResetPermissions come after all fields are filled.
    ''' </summary>
    Private Sub LoadSettings()

        txtAddress1.Text = My.Settings.Address1
        txtAddress2.Text = My.Settings.Address2
        txtAddress3.Text = My.Settings.Address3
        txtAddress4.Text = My.Settings.Address4
        txtTelephone.Text = My.Settings.Phone
        txtFax.Text = My.Settings.Fax
        txtEmail.Text = My.Settings.Email

        cmbLanguage.EditValue = My.Settings.Language
        ' CShort makes each edit value a Short, the same type that
        ' cmbUnitPreset_SelectedIndexChanged assigns.
        cmbVolumeUnit.EditValue = CShort(My.Settings.VolumeUnit)
        cmbPressureUnit.EditValue = CShort(My.Settings.PressureUnit)
        cmbPressureType.SelectedIndex = My.Settings.PressureType
        cmbPowerUnit.EditValue = CShort(My.Settings.PowerUnit)
        cmbVelocityUnit.EditValue = CShort(My.Settings.VelocityUnit)
        cmbTemperatureUnit.SelectedIndex = My.Settings.TemperatureUnit
        ' OldDistanceUnit must be set before SelectedIndex. The index change raises
        ' cmbUnits_EditValueChanged, and without this line that handler would see a unit change
        ' and convert the stored sound distance as if it were in the previous unit.
        OldDistanceUnit = My.Settings.DistanceUnit
        cmbDistanceUnit.SelectedIndex = OldDistanceUnit

        calMinDuty.Value = My.Settings.MinimumDuty
        calMaxDuty.Value = My.Settings.MaximumDuty

        ' The label takes the distance combo's current text as the unit of the sound distance.
        lblSoundDistanceUnit.Text = cmbDistanceUnit.EditValue
        calSoundDistance.Text = My.Settings.SoundDistance

        ' The stored ChartType and the combo order differ: STP_WOV (4) is index 0, TPT_WOV (3) is
        ' index 1 and OEMEurope (5) is index 2. Any other stored value leaves the combo unchanged.
        ' btnSave applies the reverse mapping.
        Select Case My.Settings.ChartType
            Case Constants.ChartType.TPT_WOV
                cmbChartType.SelectedIndex = 1
            Case Constants.ChartType.STP_WOV
                cmbChartType.SelectedIndex = 0
            Case Constants.ChartType.OEMEurope
                cmbChartType.SelectedIndex = 2
        End Select
        cmbChartScaleType.SelectedIndex = My.Settings.ChartScaleType

        calSoundDistance.Value = My.Settings.SoundDistance
        cmbSoundPropergation.SelectedIndex = My.Settings.SoundPropagationType

        calMotorServiceFactor.Text = My.Settings.MotorServiceFactor
        cmbMotorHz.SelectedIndex = My.Settings.MotorFrequency
        chk2Pole.Checked = My.Settings.Motor2Pole
        chk4Pole.Checked = My.Settings.Motor4Pole
        chk6Pole.Checked = My.Settings.Motor6Pole
        chk8Pole.Checked = My.Settings.Motor8Pole
        cmbMotorBrand.EditValue = My.Settings.MotorBrand

        chkNonStandard.Checked = My.Settings.ShowNonStandard
        chkShowDebug.Checked = My.Settings.ShowDebug

        chkSelectedOnly.Checked = My.Settings.UseClipboardSelections
        chkCopyHeadingsToClipboard.Checked = My.Settings.CopyHeadingsToClipboard
        ' With no stored list, the default columns are shown, all checked.
        Dim headings As System.Collections.Specialized.StringCollection = My.Settings.ClipboardHeadings
        Dim selections As System.Collections.Specialized.StringCollection = My.Settings.ClipboardSelections
        lstClipboard.Items.Clear()
        For Each heading As String In If(headings IsNot Nothing, headings.Cast(Of String)(), DefaultClipboardColumns)
            lstClipboard.Items.Add(heading)
            ' With a stored list, an item is checked only when it also appears in the stored
            ' selections. A missing selections collection leaves every item unchecked. For
            ' example, headings {A, B} with selections {B} give A unchecked and B checked.
            lstClipboard.Items(lstClipboard.Items.Count - 1).CheckState = If(headings Is Nothing OrElse (selections IsNot Nothing AndAlso selections.Contains(heading)), CheckState.Checked, CheckState.Unchecked)
        Next

        cmbUpdateMode.SelectedIndex = My.Settings.WU_UpdateMode
        cmbPitchMode.SelectedIndex = My.Settings.PitchMode

        chkMaximumTipSpeed.Checked = My.Settings.UseMaximumTipSpeed
        calMaximumTipSpeed.Value = My.Settings.MaximumTipSpeed

        If My.Forms.frmMain.Licence.IsValid(Nothing) Then
            lblLicenceStatus.Text = "Valid licence key loaded"
            Dim licType As String
            ' Classes 1 to 4 each get their own label; any other class value shows Unknown.
            Select Case My.Forms.frmMain.Licence("LicenceClass").AsInteger(0)
                Case 1
                    licType = "SYMERO Version (Class 1)"
                Case 2
                    licType = "Associate Version (Class 2)"
                Case 3
                    licType = "OEM Version (Class 3)"
                Case 4
                    licType = "Contractor Version (Class 4)"
                Case Else
                    licType = "Unknown"
            End Select
            lblLicenceClass.Text = licType

        Else
            lblLicenceStatus.Text = "Invalid licence key"
            lblLicenceClass.Text = "Unknown"
        End If

        ResetPermissions()

    End Sub

    Private Sub btnClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnClose.ItemClick
        Me.Close()
    End Sub

    Private Sub btnSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick

        ' This comparison must come before the Language setting is overwritten below. Afterwards
        ' the two values would always match, and a language change would never be flagged.
        If My.Settings.Language <> cmbLanguage.EditValue Then
            clsLanguageEngine.LanguageUpdate = True
        End If

        My.Settings.Address1 = txtAddress1.Text
        My.Settings.Address2 = txtAddress2.Text
        My.Settings.Address3 = txtAddress3.Text
        My.Settings.Address4 = txtAddress4.Text
        My.Settings.Phone = txtTelephone.Text
        My.Settings.Fax = txtFax.Text
        My.Settings.Email = txtEmail.Text

        My.Settings.Language = cmbLanguage.EditValue
        My.Settings.VolumeUnit = cmbVolumeUnit.EditValue
        My.Settings.PressureUnit = cmbPressureUnit.EditValue
        My.Settings.PressureType = cmbPressureType.SelectedIndex
        My.Settings.PowerUnit = cmbPowerUnit.EditValue
        My.Settings.VelocityUnit = cmbVelocityUnit.EditValue
        My.Settings.TemperatureUnit = cmbTemperatureUnit.SelectedIndex
        My.Settings.DistanceUnit = cmbDistanceUnit.SelectedIndex
        ' Convert.ToInt32 rounds the calculator values to the nearest integer, with halves going
        ' to the even neighbour: 12.5 stores 12 and 13.5 stores 14.
        My.Settings.MinimumDuty = Convert.ToInt32(calMinDuty.Value)
        My.Settings.MaximumDuty = Convert.ToInt32(calMaxDuty.Value)

        ' This is the reverse of the mapping in LoadSettings. Index -1, meaning nothing is
        ' selected, leaves the stored ChartType as it was.
        Select Case cmbChartType.SelectedIndex
            Case 0
                My.Settings.ChartType = Constants.ChartType.STP_WOV
            Case 1
                My.Settings.ChartType = Constants.ChartType.TPT_WOV
            Case 2
                My.Settings.ChartType = Constants.ChartType.OEMEurope
        End Select
        My.Settings.ChartScaleType = cmbChartScaleType.SelectedIndex

        My.Settings.SoundDistance = Convert.ToSingle(calSoundDistance.Value)
        My.Settings.SoundPropagationType = cmbSoundPropergation.SelectedIndex

        My.Settings.MotorServiceFactor = calMotorServiceFactor.EditValue
        My.Settings.MotorFrequency = cmbMotorHz.SelectedIndex
        My.Settings.Motor2Pole = chk2Pole.Checked
        My.Settings.Motor4Pole = chk4Pole.Checked
        My.Settings.Motor6Pole = chk6Pole.Checked
        My.Settings.Motor8Pole = chk8Pole.Checked
        My.Settings.MotorBrand = cmbMotorBrand.EditValue

        My.Settings.ShowNonStandard = chkNonStandard.Checked
        My.Settings.ShowDebug = chkShowDebug.Checked

        My.Settings.UseClipboardSelections = chkSelectedOnly.Checked
        My.Settings.CopyHeadingsToClipboard = chkCopyHeadingsToClipboard.Checked
        ' Fresh collections replace the stored ones on each save, so items removed from the list
        ' disappear. Headings keep the list order, checked or not, while selections keep only the
        ' checked items. For example, a list of Fan Type (checked) and Fan Ref (unchecked) saves
        ' both as headings and only Fan Type as a selection.
        My.Settings.ClipboardHeadings = New System.Collections.Specialized.StringCollection()
        My.Settings.ClipboardSelections = New System.Collections.Specialized.StringCollection()
        For i As Integer = 0 To lstClipboard.Items.Count - 1
            My.Settings.ClipboardHeadings.Add(CStr(lstClipboard.Items(i).Value))
            If lstClipboard.Items(i).CheckState = CheckState.Checked Then My.Settings.ClipboardSelections.Add(CStr(lstClipboard.Items(i).Value))
        Next

        My.Settings.WU_UpdateMode = cmbUpdateMode.SelectedIndex
        My.Settings.PitchMode = cmbPitchMode.SelectedIndex

        My.Settings.UseMaximumTipSpeed = chkMaximumTipSpeed.Checked
        My.Settings.MaximumTipSpeed = Convert.ToDouble(calMaximumTipSpeed.Value)

        ' Persists every value assigned above in one call.
        My.Settings.Save()

        'update the language
        If clsLanguageEngine.LanguageUpdate Then
            ' Runs only when the language changed, and only after Save, so the re-initialised
            ' engine and the updated forms follow the newly stored language.
            clsLanguageEngine.InitialiseLanguageEngine()
            clsLanguageEngine.UpdateForms()
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Raised by edit-value changes of the volume and pressure combos and by index changes of the
    ''' distance and temperature combos.
    ''' </summary>
    Private Sub cmbUnits_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPressureUnit.EditValueChanged, cmbVolumeUnit.EditValueChanged, cmbDistanceUnit.SelectedIndexChanged, cmbTemperatureUnit.SelectedIndexChanged
        '=====================================================================
        '' Check that the user hasn't changed the user presets
        '=====================================================================
        If Not ComboChange Then CheckUnits()

        '=====================================================================
        '' Check to see if the units have been changed and convert the sound
        ' ' calculation distance accordingly
        '=====================================================================
        Dim NewDistanceUnit As Drabetec.Cheetah2.Constants.DistanceUnit = cmbDistanceUnit.SelectedIndex

        ' The conversion is not guarded by ComboChange, so it runs whether the user or the preset
        ' handler changed the distance unit. For example, moving from index 0 to 1 passes the
        ' current text and both units to ChangeDistanceUnit. OldDistanceUnit is then updated, so a
        ' repeated event with the same index converts nothing.
        If NewDistanceUnit <> OldDistanceUnit Then
            'Convert the sound distance to the new units
            calSoundDistance.Text = Drabetec.Cheetah2.Conversion.ChangeDistanceUnit(calSoundDistance.Text, OldDistanceUnit, NewDistanceUnit)
            OldDistanceUnit = NewDistanceUnit
            lblSoundDistanceUnit.Text = cmbDistanceUnit.EditValue
        End If

    End Sub

    ''' <summary>
    ''' Matches the six unit controls against the SI preset (all zero) and the Imperial preset (3,
    ''' 3, 1, 1, 1, 1). Any single mismatch shows User Defined. For example, Imperial values with
    ''' pressure 0 give User Defined.
    ''' </summary>
    Private Sub CheckUnits()

        'Check that the user hasn't changed the user preset unit set
        If cmbVolumeUnit.EditValue = 0 And cmbPressureUnit.EditValue = 0 And
                cmbPowerUnit.EditValue = 0 And cmbVelocityUnit.EditValue = 0 And
                cmbTemperatureUnit.SelectedIndex = 0 And cmbDistanceUnit.SelectedIndex = 0 Then
            ' Setting the index fires cmbUnitPreset_SelectedIndexChanged, which rewrites all six
            ' units, power and velocity included; all six are tested here.
            cmbUnitPreset.SelectedIndex = 0

        ElseIf cmbVolumeUnit.EditValue = 3 And cmbPressureUnit.EditValue = 3 And
                cmbPowerUnit.EditValue = 1 And cmbVelocityUnit.EditValue = 1 And
                cmbTemperatureUnit.SelectedIndex = 1 And cmbDistanceUnit.SelectedIndex = 1 Then
            cmbUnitPreset.SelectedIndex = 1
        Else
            ' The preset handler has no branch for any index other than 0 or 1, so the units the
            ' user chose are left untouched.
            cmbUnitPreset.Text = "User Defined"

        End If
    End Sub

    ''' <summary>
    ''' ComboChange is raised for the whole rewrite so that each unit change event skips CheckUnits
    ''' on a half-updated mix. Without it, after only volume became 3, CheckUnits would see volume 3
    ''' with pressure 0 and switch the preset to User Defined.
    ''' </summary>
    Private Sub cmbUnitPreset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnitPreset.SelectedIndexChanged

        ComboChange = True
        Select Case cmbUnitPreset.SelectedIndex
            Case 0 'SI Units
                ' The values are Short, matching the type LoadSettings assigns, so CheckUnits
                ' compares like with like.
                cmbVolumeUnit.EditValue = CShort(0)
                cmbPressureUnit.EditValue = CShort(0)
                cmbPowerUnit.EditValue = CShort(0)
                cmbTemperatureUnit.SelectedIndex = 0
                cmbDistanceUnit.SelectedIndex = 0
                cmbVelocityUnit.EditValue = CShort(0)

            Case 1 'Imperial Units
                cmbVolumeUnit.EditValue = CShort(3)
                cmbPressureUnit.EditValue = CShort(3)
                cmbPowerUnit.EditValue = CShort(1)
                cmbTemperatureUnit.SelectedIndex = 1
                cmbDistanceUnit.SelectedIndex = 1
                cmbVelocityUnit.EditValue = CShort(1)

        End Select
        ' Cleared so that later edits by the user run CheckUnits again.
        ComboChange = False

    End Sub

#End Region
    ''' <summary>
    ''' A Shift-click resets both the stored headings and the selections to the same eleven default
    ''' columns, then rebuilds the list with all of them checked. A plain click removes only the
    ''' selected item. Nothing is saved here; btnSave later rebuilds both collections from the list.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If My.Computer.Keyboard.ShiftKeyDown Then
            My.Settings.ClipboardHeadings = New System.Collections.Specialized.StringCollection()
            'Add the displayed columns to the list of columns
            My.Settings.ClipboardHeadings.AddRange(New String() {"Fan Type", "Fan Ref", "Product Code", "Fan Speed in RPM", _
                      "Sound Level", "Rated Power", _
                     "Absorbed Power", "Fan Total Efficiency", _
                     "Motor Frame", "Electrical Details", "Requested Flow"})
            'Create a new selection list
            My.Settings.ClipboardSelections = New System.Collections.Specialized.StringCollection()
            ' This array is identical to the headings, so every default column starts checked.
            My.Settings.ClipboardSelections.AddRange(New String() {"Fan Type", "Fan Ref", "Product Code", "Fan Speed in RPM", _
                      "Sound Level", "Rated Power", _
                     "Absorbed Power", "Fan Total Efficiency", _
                     "Motor Frame", "Electrical Details", "Requested Flow"})
            'Clear the clipboard list
            lstClipboard.Items.Clear()

            'Populate the check list
            For i As Integer = 0 To My.Settings.ClipboardHeadings.Count - 1
                lstClipboard.Items.Add(My.Settings.ClipboardHeadings(i))
            Next

            For i As Integer = 0 To lstClipboard.Items.Count - 1
                ' Each item's value is looked up in the selections just rebuilt, so every item of
                ' the reset list ends up checked.
                If My.Settings.ClipboardSelections.Contains(lstClipboard.Items(i).Value) Then
                    lstClipboard.Items(i).CheckState = CheckState.Checked
                Else
                    lstClipboard.Items(i).CheckState = CheckState.Unchecked
                End If
            Next
        Else
            ' An index of -1 means no item is selected, and nothing is removed.
            If lstClipboard.SelectedIndex > -1 Then
                lstClipboard.Items.Remove(lstClipboard.SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swaps the selected item's value and check state with the item above it, then moves the
    ''' selection onto the moved item, so repeated clicks carry it further up. For example, the
    ''' selected index 2 swaps with 1 and the selection becomes 1.
    ''' </summary>
    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        ' Does nothing when no item is selected or when the first item is selected, since it has
        ' no item above it.
        If lstClipboard.SelectedIndex > -1 And lstClipboard.SelectedIndex <> 0 Then
            ' The value and check state are saved first, because the next two lines overwrite the
            ' selected item.
            Dim itemValue As String = lstClipboard.Items(lstClipboard.SelectedIndex).Value
            Dim itemCheckState As CheckState = lstClipboard.Items(lstClipboard.SelectedIndex).CheckState

            lstClipboard.Items(lstClipboard.SelectedIndex).Value = lstClipboard.Items(lstClipboard.SelectedIndex - 1).Value
            lstClipboard.Items(lstClipboard.SelectedIndex).CheckState = lstClipboard.Items(lstClipboard.SelectedIndex - 1).CheckState

            lstClipboard.Items(lstClipboard.SelectedIndex - 1).Value = itemValue
            lstClipboard.Items(lstClipboard.SelectedIndex - 1).CheckState = itemCheckState
            lstClipboard.SelectedIndex = lstClipboard.SelectedIndex - 1

        End If
    End Sub
End Class
