' Edits one fan operating point in a modeless form. SetupForm copies the point's selection inputs
' and, when a selection exists, its results into the editors, then shows the form. Load fills the
' three unit lookups from the units table. Apply writes the inputs back into SelectionInformation,
' reruns the aerodynamic selection, shows the new results briefly and closes. OnApply hands the
' point to listeners when the form closes, and also when SetupForm switches to another point. The
' lock checkboxes and change handlers keep volume, pressure, speed and power consistent through
' fan-law scaling and the system constant.
Imports DevExpress.XtraEditors.Controls
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia

''' <summary>
''' Edits one RALVOTROFan operating point and hands it back through OnApply whenever editing of that
''' point ends.
''' </summary>
Public Class frmInterestPoints

#Region "Internals"
    ''' <summary>
    ''' The point being edited. btnApply writes straight into this object, and it is the argument
    ''' every OnApply event passes.
    ''' </summary>
    Public _WorkingPoint As RALVOTROFan
#End Region

#Region "Custom Events"
    Public Delegate Sub OnApplyEventHandler(ByVal InterestPoint As RALVOTROFan)
    ''' <summary>
    ''' Raised from FormClosed and from SetupForm. Listeners treat it as the commit of a finished
    ''' edit.
    ''' </summary>
    Public Event OnApply As OnApplyEventHandler
#End Region

    Public Sub SetupForm(ByVal InterestPoint As RALVOTROFan)

        ' Hands the previous point to listeners before it is replaced. Nothing happens on the
        ' first call, when the field is Nothing, or when the same point is passed again.
        If Not _WorkingPoint Is InterestPoint And Not _WorkingPoint Is Nothing Then
            RaiseEvent OnApply(_WorkingPoint)
        End If
        _WorkingPoint = InterestPoint

        With _WorkingPoint
            txtVolume.EditValue = .SelectionInformation.Volume
            txtPressure.EditValue = .SelectionInformation.Pressure
            ' The unit enums are cast to Short so the value matches the type of the fUnitId key
            ' the lookups use as ValueMember.
            cmbVolumeUnit.EditValue = CShort(.SelectionInformation.VolumeUnit)
            cmbPressureUnit.EditValue = CShort(.SelectionInformation.PressureUnit)
            cmbPowerUnit.EditValue = CShort(.SelectionInformation.PowerUnit)
            ' Results are shown only for a Selected point. Otherwise they are blanked, and the
            ' empty txtSystemConstant turns off the system-constant handlers, which require
            ' non-empty text.
            If .SelectionResult = Constants.SelectionResult.Selected Then
                txtPower.EditValue = .SelectionPower
                txtSpeed.EditValue = .SelectionSpeed
                txtStaticEfficiency.EditValue = .SelectionStaticEfficiency
                ' The system constant is C = p / V², so p = 400 and V = 2 give C = 100.
                txtSystemConstant.EditValue = .SelectionInformation.Pressure / (.SelectionInformation.Volume ^ 2)
            Else
                Me.txtPower.Text = ""
                Me.txtSpeed.Text = ""
                Me.txtStaticEfficiency.Text = ""
                Me.txtSystemConstant.Text = ""
            End If
        End With

        ' Show is modeless and returns at once. The edit ends later, in FormClosed.
        Me.Show()
    End Sub

#Region "Form Events"
    ''' <summary>
    ''' Runs when the form is first shown, which is after SetupForm has set the unit EditValues.
    ''' Each lookup binds the units of one type, shows fUnitText and stores the hidden fUnitId.
    ''' </summary>
    Private Sub frmInterestPoints_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '
        ' Volume
        '
        With Me.cmbVolumeUnit.Properties
            ' Clearing the source and the columns first keeps a rebind from adding duplicate
            ' columns.
            .DataSource = Nothing
            .Columns.Clear()
            Using adp As New ObnoNia.dbRALVOTROTableAdapters.tUnitsTableAdapter
                Dim dt As dbRALVOTRO.tUnitsDataTable = adp.GetDataByUnitType("VOLUME")
                .DataSource = dt
                ' One dropdown row per unit, so the whole list shows without scrolling. The power
                ' lookup leaves this at its default.
                .DropDownRows = dt.Count
            End Using
            .DisplayMember = "fUnitText"
            .ValueMember = "fUnitId"
            'We add a text column
            Dim col As New LookUpColumnInfo("fUnitText")
            col.Visible = True
            .Columns.Add(col)
            'We add the column with the unit Id (used to store/retrieve nominalIndex)
            col = New LookUpColumnInfo("fUnitId")
            col.Visible = False
            .Columns.Add(col)

            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New System.Drawing.Size(50, 30)
        End With

        With Me.cmbPressureUnit.Properties
            .DataSource = Nothing
            .Columns.Clear()
            Using adp As New ObnoNia.dbRALVOTROTableAdapters.tUnitsTableAdapter
                Dim dt As dbRALVOTRO.tUnitsDataTable = adp.GetDataByUnitType("PRESSURE")
                .DataSource = dt
                .DropDownRows = dt.Count
            End Using
            .DisplayMember = "fUnitText"
            .ValueMember = "fUnitId"
            'We add a text column
            Dim col As New LookUpColumnInfo("fUnitText")
            col.Visible = True
            .Columns.Add(col)
            'We add the column with the unit Id (used to store/retrieve nominalIndex)
            col = New LookUpColumnInfo("fUnitId")
            col.Visible = False
            .Columns.Add(col)

            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New System.Drawing.Size(50, 30)
        End With

        'Power
        With Me.cmbPowerUnit.Properties
            Using adp As New ObnoNia.dbRALVOTROTableAdapters.tUnitsTableAdapter
                .DataSource = Nothing
                With Me.cmbPowerUnit.Properties
                    .Columns.Clear()
                    .DataSource = adp.GetDataByUnitType("POWER")
                    .DisplayMember = "fUnitText"
                    .ValueMember = "fUnitId"
                    'We add a text column
                    Dim col As New LookUpColumnInfo("fUnitText")
                    col.Visible = True
                    .Columns.Add(col)
                    'We add the column with the unit Id (used to store/retrieve nominalIndex)
                    col = New LookUpColumnInfo("fUnitId")
                    col.Visible = False
                    .Columns.Add(col)

                    .ShowHeader = False
                    .ShowFooter = False
                    .PopupWidth = 50
                    .PopupFormMinSize = New System.Drawing.Size(50, 30)
                End With
            End Using
        End With

    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        With _WorkingPoint.SelectionInformation
            ' The object EditValues are assigned through implicit conversion to the property
            ' types.
            .Volume = txtVolume.EditValue
            .Pressure = txtPressure.EditValue
            .VolumeUnit = cmbVolumeUnit.EditValue
            .PressureUnit = cmbPressureUnit.EditValue
            .PowerUnit = cmbPowerUnit.EditValue
        End With

        Dim Sel As New AeroDynamicSelection
        ' Reruns the selection for the edited inputs. The power and speed shown next are read back
        ' from _WorkingPoint.
        Sel.AerodynamicSelection(_WorkingPoint, Nothing, Nothing)

        txtPower.EditValue = _WorkingPoint.SelectionPower
        txtSpeed.EditValue = _WorkingPoint.SelectionSpeed
        txtSystemConstant.EditValue = _WorkingPoint.SelectionInformation.Pressure / (_WorkingPoint.SelectionInformation.Volume ^ 2)
        Me.Refresh()

        ' Blocks the UI thread for half a second so the refreshed results stay visible before the
        ' form closes.
        System.Threading.Thread.Sleep(500)

        ' Closing raises FormClosed, which passes the updated point to OnApply.
        Me.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub lokSpeed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lokSpeed.CheckedChanged
        ' Speed locking excludes the volume and pressure locks. They are cleared and disabled
        ' while speed is locked, and the system-constant lock clears speed the same way.
        txtSpeed.Enabled = Not lokSpeed.Checked
        If lokSpeed.Checked Then
            lokVolume.Checked = False
            lokPressure.Checked = False
            lokVolume.Enabled = False
            lokPressure.Enabled = False
        Else
            lokVolume.Enabled = True
            lokPressure.Enabled = True
        End If
    End Sub

    Private Sub lokPressure_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lokPressure.CheckedChanged
        txtPressure.Enabled = Not lokPressure.Checked
    End Sub

    Private Sub lokVolume_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lokVolume.CheckedChanged
        txtVolume.Enabled = Not lokVolume.Checked
    End Sub

    ''' <summary>
    ''' Fires on any close, whether from Apply, Close or the window frame, so listeners always get
    ''' the point even when Apply was not pressed.
    ''' </summary>
    Private Sub frmInterestPoints_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'We explicitely call commit at the end of interest point editing.
        RaiseEvent OnApply(_WorkingPoint)
    End Sub

    Private Sub txtPressure_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPressure.EditValueChanged
        ' Acts only while the user edits pressure, so values set by the other handlers do not feed
        ' back here. Volume follows V = sqrt(p / C), so p = 400 and C = 100 give V = 2.
        If lokSystemConstant.Checked And txtPressure.EditorContainsFocus And txtSystemConstant.Text <> "" Then
            Dim C As Single = txtSystemConstant.EditValue
            Me.txtVolume.EditValue = Math.Sqrt(CDbl(txtPressure.EditValue / C))
        End If
    End Sub

    Private Sub lokSystemConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles lokSystemConstant.CheckedChanged
        ' System-constant and speed locks are mutually exclusive.
        If (lokSystemConstant.Checked) Then
            lokSpeed.Checked = False
            lokSpeed.Enabled = False
        Else
            lokSpeed.Enabled = True
        End If
    End Sub

    Private Sub txtSpeed_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles txtSpeed.EditValueChanging
        ' Fan laws scale by the speed ratio r: volume by r, pressure by r² and power by r³. Going
        ' from 1000 to 1100 gives r = 1.1, so volume is multiplied by 1.1, pressure by 1.21 and
        ' power by 1.331. Locked quantities stay fixed. Both values must be positive, so the ratio
        ' is defined and not zero.
        If Me.txtSpeed.EditorContainsFocus AndAlso e.NewValue > 0 AndAlso e.OldValue > 0 Then
            If Not lokVolume.Checked Then Me.txtVolume.EditValue = Me.txtVolume.EditValue * (e.NewValue / e.OldValue)
            If Not lokPressure.Checked Then Me.txtPressure.EditValue = Me.txtPressure.EditValue * (e.NewValue / e.OldValue) ^ 2
            Me.txtPower.EditValue = Me.txtPower.EditValue * (e.NewValue / e.OldValue) ^ 3
        End If

    End Sub

    Private Sub txtVolume_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles txtVolume.EditValueChanging
        ' With the system constant locked, pressure follows p = C·V², while speed scales linearly
        ' and power cubically with the volume ratio. With C = 100 and volume going from 2 to 3,
        ' pressure becomes 900, speed is multiplied by 1.5 and power by 3.375. The focus test
        ' keeps speed-driven volume changes from re-entering here.
        If Me.txtVolume.EditorContainsFocus And lokSystemConstant.Checked And txtSystemConstant.Text <> "" Then
            Dim C As Single = txtSystemConstant.EditValue
            Me.txtPressure.EditValue = C * e.NewValue ^ 2
            If e.OldValue > 0 Then
                Me.txtSpeed.EditValue = Me.txtSpeed.EditValue * (e.NewValue / e.OldValue)
                Me.txtPower.EditValue = Me.txtPower.EditValue * (e.NewValue / e.OldValue) ^ 3
            End If
        End If

    End Sub
#End Region

End Class
