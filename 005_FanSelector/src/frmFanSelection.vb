' Takes a fan duty (volume and pressure in the chosen units) and from it computes an advised
' outlet velocity, fan sizes, maximum speeds, specific speeds and volume and pressure ratios, then
' lists the fan groups that match as buttons. Each edit sets off a chain:
' CalculateAdvisedVelocity, then CalculateFanSizeAndMaximumSpeed, then both specific-speed
' routines, then Search. Each step reads what the step before it wrote into the form's editors, so
' those editors are the shared state. Each result button carries its group id, selection screen
' and category in its Tag, and a click hands that group and the duty to the axial or centrifugal
' selection form.
Imports Drabetec.Cheetah2.Constants
Imports Drabetec.Cheetah2.ObnoNia
Imports DevExpress.XtraEditors.Repository

Public Class frmFanSelection
    Public lblCheckInputs As New LangText("lblCheckInputs", "Invalid Input Parameters")

    Private v As Single
    Private p As Single

    Private Sub btnBack_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBack.ItemClick
        Close()
    End Sub
    Sub UpdateLanguages()
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub
    Private Sub frmFanSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        clsLanguageEngine.ProcessLanguage(Me)

        '********************************************************************************************************
        '* Volume Unit Combo
        '********************************************************************************************************
        With cmbVolumeUnit.Properties
            ' The source and columns are cleared before rebinding, so loading again does not add
            ' the two lookup columns a second time.
            .DataSource = Nothing
            .Columns.Clear()

            Using adp As New dbRALVOTROTableAdapters.tUnitsTableAdapter
                Dim dt As dbRALVOTRO.tUnitsDataTable = adp.GetDataByUnitType("VOLUME")
                .DataSource = dt
                ' One drop-down row per unit row, so the whole unit list shows without scrolling.
                .DropDownRows = dt.Count
            End Using

            .DisplayMember = "fUnitText"
            .ValueMember = "fUnitId"

            Dim col As DevExpress.XtraEditors.Controls.LookUpColumnInfo

            'Unit
            col = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitText")
            col.Visible = True
            .Columns.Add(col)

            'Id
            col = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitId")
            ' The id column is hidden but stays in the lookup, because it is the ValueMember that
            ' EditValue is matched against.
            col.Visible = False
            .Columns.Add(col)

            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New Size(50, 30)
        End With

        '********************************************************************************************************
        '* Pressure Unit Combo
        '********************************************************************************************************
        With cmbPressureUnit.Properties
            .DataSource = Nothing
            .Columns.Clear()

            Using adp As New dbRALVOTROTableAdapters.tUnitsTableAdapter
                Dim dt As dbRALVOTRO.tUnitsDataTable = adp.GetDataByUnitType("PRESSURE")
                .DataSource = dt
                .DropDownRows = dt.Count
            End Using

            .DisplayMember = "fUnitText"
            .ValueMember = "fUnitId"

            Dim col As DevExpress.XtraEditors.Controls.LookUpColumnInfo

            'Unit
            col = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitText")
            col.Visible = True
            .Columns.Add(col)

            'Id
            col = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitId")
            col.Visible = False
            .Columns.Add(col)

            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New Size(50, 30)

            ' These assignments come after both combos are bound because each one raises
            ' EditValueChanged, which runs CalculateAdvisedVelocity and the whole calculation
            ' chain. That chain reads both unit combos. The saved settings are converted to Short
            ' before being matched against the fUnitId values.
            cmbVolumeUnit.EditValue = CShort(My.Settings.VolumeUnit)
            cmbPressureUnit.EditValue = CShort(My.Settings.PressureUnit)
        End With

    End Sub
    Private Sub Search()
        ' Old result buttons and separators are disposed before they are removed, so each search
        ' rebuilds the list from nothing.
        clsGlobal.DisposeChildControls(scrollResults)
        scrollResults.Controls.Clear()

        Using adp As New dbRALVOTROTableAdapters.tFanTypeSelectionTableAdapter

            Using dt As New dbRALVOTRO.tFanTypeSelectionDataTable

                ' The axial query runs only once an axial specific speed has been computed; a zero
                ' speed adds no axial fan types.
                If txtAxialSpecificSpeed.EditValue > 0 Then
                    Dim n As Single = txtAxialSpecificSpeed.EditValue
                    Dim vr As Single = txtAxialVolumeRatio.EditValue
                    Dim pr As Single = txtAxialPressureRatio.EditValue
                    ' Each of the three values is passed twice to the fill query.
                    adp.FillByParameters(dt, CInt(n), CInt(n), vr, vr, pr, pr)
                End If

                Dim arrFanTypes As New List(Of String)

                For Each dr As dbRALVOTRO.tFanTypeSelectionRow In dt
                    arrFanTypes.Add(dr.fFanType)
                Next

                ' The same table is emptied and reused for the centrifugal query, so axial rows
                ' are not read twice.
                dt.Clear()

                If txtCentrifugalSpecificSpeed.EditValue > 0 Then
                    Dim n As Single = txtCentrifugalSpecificSpeed.EditValue
                    Dim vr As Single = txtCentrifugalVolumeRatio.EditValue
                    Dim pr As Single = txtCentrifugalPressureRatio.EditValue
                    adp.FillByParameters(dt, CInt(n), CInt(n), vr, vr, pr, pr)
                End If

                For Each dr As dbRALVOTRO.tFanTypeSelectionRow In dt
                    ' Centrifugal fan types are added only if the axial pass did not already add
                    ' them, so the list keeps axial types first and has no duplicates.
                    If arrFanTypes.IndexOf(dr.fFanType) = -1 Then
                        arrFanTypes.Add(dr.fFanType)
                    End If
                Next

                ' With no matching types the panel stays empty, since it was cleared above.
                If arrFanTypes.Count = 0 Then Exit Sub

                Dim posy As Integer = 10
                Dim posx As Integer = 20

                ' Both licence values are passed to the fan-group query, which filters the groups
                ' by them.
                Dim licencelevel As Integer = frmMain.Licence("Program Mode").AsInteger(0)
                Dim legalversion As Integer = frmMain.Licence("LicenceLevel").AsInteger(1)

                'Find fan groups
                Using adpNew As New dbRALVOTROTableAdapters.tFanGroupsTableAdapter
                    Using dtNew As New dbRALVOTRO.tFanGroupsDataTable
                        For i As Integer = 0 To arrFanTypes.Count - 1
                            adpNew.FillByFanType(dtNew, arrFanTypes(i), licencelevel, legalversion)
                            For j As Integer = 0 To dtNew.Rows.Count - 1
                                Dim dr As dbRALVOTRO.tFanGroupsRow = dtNew(j)

                                ' Groups of category 1 are left out while the centrifugal specific
                                ' speed is zero.
                                If (txtCentrifugalSpecificSpeed.EditValue = 0) _
                                    And (dr.fFanGroupCategory = 1) Then Continue For

                                Dim cmd As New HoverButton
                                cmd.Location = New Point(posx + 10, posy)
                                ' The format is "id;screen;category", and imageButton_Click splits
                                ' it on ';' by position, so the order of the fields must not
                                ' change.
                                cmd.Tag = String.Format("{0};{1};{2}", dr.fFanGroupId, dr.fSelectionScreen, dr.fFanGroupCategory)
                                ' The width leaves posx pixels on each side, for example 20 px
                                ' when the panel is 400 px wide, giving a 360 px button.
                                cmd.Width = scrollResults.Width - (posx * 2)
                                If Not dr.IsfDescriptionNull Then
                                    cmd.Description = dr.fDescription
                                End If
                                cmd.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                                cmd.AutoHeight = True
                                cmd.MinimumHeight = 30
                                cmd.TextLeftIndent = 110
                                cmd.TextAlignment = ContentAlignment.BottomCenter
                                cmd.TextPadding = New Padding(0, 0, 0, 3)
                                cmd.Text = dr.fFanGroupId
                                cmd.TextColor = Color.White
                                cmd.Font = New Font(cmd.Font, FontStyle.Bold)

                                ' The images are loaded only when the normal image exists.
                                ' Otherwise the button shows just its text.
                                If IO.File.Exists(My.Application.Info.DirectoryPath & "\Images\Products\" & "button-" & dr.fFanGroupId.ToLower.Replace("/", "-") & ".png") Then
                                    cmd.NormalImage = Image.FromFile(My.Application.Info.DirectoryPath & "\Images\Products\" & "button-" & dr.fFanGroupId.ToLower.Replace("/", "-") & ".png")
                                    cmd.HoverImage = Image.FromFile(My.Application.Info.DirectoryPath & "\Images\Products\" & "button-" & dr.fFanGroupId.ToLower.Replace("/", "-") & "-h.png")
                                    cmd.DownImage = Image.FromFile(My.Application.Info.DirectoryPath & "\Images\Products\" & "button-" & dr.fFanGroupId.ToLower.Replace("/", "-") & "-d.png")
                                End If

                                AddHandler cmd.Click, AddressOf imageButton_Click

                                scrollResults.Controls.Add(cmd)

                                ' The next control goes 10 px below the button just added. Its
                                ' height is read after it is added because AutoHeight may have
                                ' changed it.
                                posy += scrollResults.Controls(scrollResults.Controls.Count - 1).Height + 10

                                ' A 1 px grey separator goes between groups of the same fan type
                                ' but not after the last group of each type.
                                If j < dtNew.Count - 1 Then
                                    Dim cp As New CustomPanel.CustomPanel
                                    cp.Location = New Point(posx, posy)
                                    cp.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                                    cp.Width = scrollResults.Width - (posx * 2)
                                    cp.Height = 1
                                    cp.BackColor = Color.Gainsboro
                                    cp.BackColor2 = Color.Gainsboro

                                    scrollResults.Controls.Add(cp)
                                    posy += 10
                                End If
                            Next
                        Next
                    End Using
                End Using
            End Using
        End Using
    End Sub
    Private Sub imageButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As HoverButton = CType(sender, HoverButton)

        ' The second Tag field picks the target screen. A value other than "CENT" or "AXIAL" does
        ' nothing.
        Select Case btn.Tag.ToString.Split(";"c)(1)
            Case "CENT"
                frmFanCentrifugalSelect.SetFanGroups(btn.Tag.ToString.Split(";"c)(0), CInt(btn.Tag.ToString.Split(";"c)(2)))
                clsGlobal.SwitchForm(frmFanCentrifugalSelect)
                ' The duty is sent as the raw entered values plus the ids of the selected units,
                ' with pressure marked as total pressure. It is set after the form switch.
                frmFanCentrifugalSelect.SetDuty(Me.txtVolume.EditValue, Me.txtPressure.EditValue, CInt(cmbVolumeUnit.EditValue), CInt(cmbPressureUnit.EditValue), PressureType.Total)
            Case "AXIAL"
                frmFanAxialSelect.SetFanGroups(btn.Tag.ToString.Split(";"c)(0), CInt(btn.Tag.ToString.Split(";"c)(2)))
                clsGlobal.SwitchForm(frmFanAxialSelect)
                frmFanAxialSelect.SetDuty(Me.txtVolume.EditValue, Me.txtPressure.EditValue, CInt(cmbVolumeUnit.EditValue), CInt(cmbPressureUnit.EditValue), PressureType.Total)
        End Select
    End Sub

    Private Sub cmbPressureUnit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPressureUnit.EditValueChanged
        ' The pressure label repeats the selected unit's display text.
        lblPressureUnit.Text = cmbPressureUnit.Text
    End Sub

    Private Sub CalculateAdvisedVelocity(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVolume.EditValueChanged, cmbPressureUnit.EditValueChanged, txtPressure.EditValueChanged, cmbVolumeUnit.EditValueChanged
        Dim vol As Double = 0.0#

        'First convert back to m3/s
        Dim txt As String = txtVolume.Text
        Dim dbl As Double = 0.0#

        ' Text that does not parse leaves vol at 0, which goes to the zeroing branch below.
        If Double.TryParse(txt, dbl) Then
            vol = Drabetec.Cheetah2.Conversion.ChangeVolumeUnit(CDbl(txtVolume.Text), CType(cmbVolumeUnit.EditValue, VolumeUnit), VolumeUnit.m3s)
        End If

        'vol = volume in m3/s
        If vol > 0.0# Then
            'Advised outlet velocity in m/s
            Dim v As Double = 6
            ' Each band is a straight line that meets the previous one at its edge: at 0.8 the
            ' value is 6, at 1.4 it is 7, at 2.1 it is 7.8. For 2.0 m3/s the 1.4 band gives 7 +
            ' 0.6 × 1.142857 ≈ 7.69 m/s.
            If vol > 0.8 Then v = 6 + ((vol - 0.8) * (1.6666666666666667))
            If vol > 1.4 Then v = 7 + ((vol - 1.4) * (1.142857142857143))
            If vol > 2.1 Then v = 7.8 + ((vol - 2.1) * (0.6))
            If vol > 3.1 Then v = 8.4 + ((vol - 3.1) * (0.5714285714285715))
            If vol > 4.5 Then v = 9.2 + ((vol - 4.5) * (0.4))
            If vol > 6.5 Then v = 10 + ((vol - 6.5) * (0.34285714285714286))
            If vol > 10.0# Then v = 11.2 + ((vol - 10) * (0.16923076923076924))
            If vol > 23 Then v = 13.4 + ((vol - 23) * (0.1111111111111111))
            If vol > 50 Then v = 16.0#

            'Can't be higher than 16 anyway
            If v > 16.0# Then v = 16.0#

            ' p is 0.6·v² in Pa. For 7.69 m/s it is about 35.4 Pa, which is then converted to the
            ' selected pressure unit.
            Dim p As Double = 0.6 * v ^ 2

            calDesignOutletVelocity.EditValue = Math.Round(v, 2)
            txtAdvisedVelocity.EditValue = Math.Round(v, 2)
            ' Setting calDesignOutletVelocity raises its change handler, but that handler
            ' recalculates only while the editor has focus, so the chain below runs once.
            txtVelocityPressure.EditValue = Math.Round(Drabetec.Cheetah2.Conversion.ChangePressureUnit(p, PressureUnit.Pa, CType(cmbPressureUnit.EditValue, PressureUnit)), 2)
        Else
            txtAdvisedVelocity.EditValue = 0
            txtVelocityPressure.EditValue = 0
            calDesignOutletVelocity.EditValue = 0
        End If

        ' Runs after the zeroing as well, so sizes, ratios and results are cleared too.
        CalculateFanSizeAndMaximumSpeed()
    End Sub
    Private Sub CalculateFanSizeAndMaximumSpeed()
        Dim vol As Double = 0.0#

        'First convert back to m3/s
        Dim txt As String = txtVolume.Text
        Dim dbl As Double = 0.0#

        If Double.TryParse(txt, dbl) Then
            vol = Drabetec.Cheetah2.Conversion.ChangeVolumeUnit(CDbl(txtVolume.Text), CType(cmbVolumeUnit.EditValue, VolumeUnit), VolumeUnit.m3s)
        End If

        ' Both conditions guard the division below against a zero or missing velocity.
        If (vol > 0.0#) And (calDesignOutletVelocity.EditValue > 0) Then
            ' Area in m² is volume in m3/s divided by the design outlet velocity in m/s. The
            ' database queries below turn it into a fan size.
            Dim A As Single = vol / calDesignOutletVelocity.EditValue

            Using adp As New dbRALVOTROTableAdapters.QueriesTableAdapter
                Dim L As Integer = adp.CalculateFanSizeFromAreaSISW(A)

                txtAxialFanSize.EditValue = L
                ' This is the rpm at which the tip speed, worked out as in the ratio routines with
                ' L in mm, equals 85. For L = 500 it gives 85 / (0.5·π) · 60 ≈ 3247 rpm.
                txtAxialMaxOperatingSpeed.EditValue = Math.Round((85 / ((L / 1000) * Math.PI)) * 60)

                L = adp.CalculateFanSizeFromAreaDIDW(A)

                txtCentrifugalFanSize.EditValue = L
                txtCentrifugalMaxOperatingSpeed.EditValue = Math.Round((85 / ((L / 1000) * Math.PI)) * 60)
            End Using
        Else
            txtAxialFanSize.EditValue = 0
            txtAxialMaxOperatingSpeed.EditValue = 0
            txtCentrifugalFanSize.EditValue = 0
            txtCentrifugalMaxOperatingSpeed.EditValue = 0
        End If

        ' Both ratio routines run before Search because Search gates its queries on the specific
        ' speeds they write.
        CalculateSpecificSpeedAndRatiosSISW()
        CalculateSpecificSpeedAndRatiosDIDW()

        Search()
    End Sub
    Private Sub CalculateSpecificSpeedAndRatiosSISW()
        ' With no required speed the previous specific speed and ratios are left unchanged rather
        ' than zeroed.
        If calAxialRequiredOperatingSpeed.EditValue > 0 Then
            Dim rpm As Single = 0.0#
            Dim vol As Double = 0.0#
            Dim pre As Double = 0.0#

            'First convert back to m3/s
            Dim txt As String = txtVolume.Text
            Dim dbl As Double = 0.0#

            If Double.TryParse(txt, dbl) Then
                vol = Drabetec.Cheetah2.Conversion.ChangeVolumeUnit(CDbl(txtVolume.Text), CType(cmbVolumeUnit.EditValue, VolumeUnit), VolumeUnit.m3s)
            End If

            'Unit to Pa
            txt = txtPressure.Text
            dbl = 0.0#

            If Double.TryParse(txt, dbl) Then
                pre = Drabetec.Cheetah2.Conversion.ChangePressureUnit(CDbl(txtPressure.Text), CType(cmbPressureUnit.EditValue, PressureUnit), PressureUnit.Pa)
            End If

            ' An EditValue that cannot be converted leaves rpm at 0, which leads to the zeroing
            ' branch.
            Try
                rpm = calAxialRequiredOperatingSpeed.EditValue
            Catch ex As Exception

            End Try

            If (vol > 0) And (pre > 0) And (rpm > 0) Then
                ' For example, rpm 1450, 2 m3/s and 500 Pa give 5.54 × 1450 × 1.414 / 105.7 ≈
                ' 107.5. The result is stored as text with two decimals.
                Dim n As Single = 5.54 * rpm * (vol ^ 0.5 / pre ^ 0.75)
                txtAxialSpecificSpeed.EditValue = n.ToString("F2")

                Dim A As Single = vol / calDesignOutletVelocity.EditValue 'Fan Outlet Area = vol / design outlet velocity
                Dim u As Single = (rpm / 60) * ((txtAxialFanSize.EditValue / 1000) * Math.PI)   'Tip Speed

                ' Because A = vol / velocity, this ratio works out to design velocity divided by
                ' tip speed. With 7.69 m/s, a 500 mm fan and 1450 rpm, u ≈ 37.96 m/s and vr ≈
                ' 0.203.
                Dim vr As Single = vol / (A * u)
                ' The pressure is divided by 0.6·u², the same form as the velocity pressure above.
                ' With 500 Pa and u ≈ 37.96 this gives about 0.578.
                Dim pr As Single = pre / (0.6 * u ^ 2)

                txtAxialPressureRatio.EditValue = Math.Round(pr, 3)
                txtAxialVolumeRatio.EditValue = Math.Round(vr, 3)
            Else
                txtAxialSpecificSpeed.EditValue = 0
                txtAxialVolumeRatio.EditValue = 0
                txtAxialPressureRatio.EditValue = 0
            End If
        End If
    End Sub
    Private Sub CalculateSpecificSpeedAndRatiosDIDW()
        ' Same calculation as the axial routine, but it uses the centrifugal speed and fan size
        ' and writes to the centrifugal fields.
        If calCentrifugalRequiredOperatingSpeed.EditValue > 0 Then
            Dim rpm As Single = 0.0#
            Dim vol As Double = 0.0#
            Dim pre As Double = 0.0#

            'First convert back to m3/s
            Dim txt As String = txtVolume.Text
            Dim dbl As Double = 0.0#

            If Double.TryParse(txt, dbl) Then
                vol = Drabetec.Cheetah2.Conversion.ChangeVolumeUnit(CDbl(txtVolume.Text), CType(cmbVolumeUnit.EditValue, VolumeUnit), VolumeUnit.m3s)
            End If

            'Unit to Pa
            txt = txtPressure.Text
            dbl = 0.0#

            If Double.TryParse(txt, dbl) Then
                pre = Drabetec.Cheetah2.Conversion.ChangePressureUnit(CDbl(txtPressure.Text), CType(cmbPressureUnit.EditValue, PressureUnit), PressureUnit.Pa)
            End If

            Try
                rpm = calCentrifugalRequiredOperatingSpeed.EditValue
            Catch ex As Exception

            End Try

            If (vol > 0) And (pre > 0) And (rpm > 0) Then
                Dim n As Single = 5.54 * rpm * (vol ^ 0.5 / pre ^ 0.75)
                txtCentrifugalSpecificSpeed.EditValue = n.ToString("F2")

                Dim A As Single = vol / calDesignOutletVelocity.EditValue 'Fan Outlet Area = vol / design outlet velocity
                Dim u As Single = (rpm / 60) * ((txtCentrifugalFanSize.EditValue / 1000) * Math.PI)   'Tip Speed

                Dim vr As Single = vol / (A * u)
                Dim pr As Single = pre / (0.6 * u ^ 2)

                txtCentrifugalPressureRatio.EditValue = Math.Round(pr, 3)
                txtCentrifugalVolumeRatio.EditValue = Math.Round(vr, 3)
            Else
                txtCentrifugalSpecificSpeed.EditValue = 0
                txtCentrifugalVolumeRatio.EditValue = 0
                txtCentrifugalPressureRatio.EditValue = 0
            End If
        End If
    End Sub
    Private Sub calDesignOutletVelocity_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calDesignOutletVelocity.EditValueChanged
        ' The check limits recalculation to user edits, because CalculateAdvisedVelocity also sets
        ' this value in code.
        If calDesignOutletVelocity.EditorContainsFocus Then
            CalculateFanSizeAndMaximumSpeed()
        End If
    End Sub
    Private Sub calAxialRequiredOperatingSpeed_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calAxialRequiredOperatingSpeed.EditValueChanged
        ' A speed change affects only its own ratios, so fan size is not recalculated before the
        ' search runs again.
        CalculateSpecificSpeedAndRatiosSISW()
        Search()
    End Sub
    Private Sub calCentrifugalRequiredOperatingSpeed_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calCentrifugalRequiredOperatingSpeed.EditValueChanged
        CalculateSpecificSpeedAndRatiosDIDW()
        Search()
    End Sub
End Class
