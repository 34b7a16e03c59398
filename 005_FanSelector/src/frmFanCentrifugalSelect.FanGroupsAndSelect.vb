' Sets up the centrifugal fan selection form for one product category and runs a selection from
' what the user enters. SetFanGroups loads the category's fan groups into a column of check boxes,
' fills the motor brand list and arranges the input panels for the category. Each check box change
' goes to checkProduct_CheckChanged, which rebuilds FanGroups, shows only the design buttons the
' checked groups offer and picks a default Construction. btnSelect_ItemClick then copies the
' inputs, Category, Construction and FanGroups into SelectionInformation and hands it to
' RALVOTRO.Selection, so SetFanGroups has to run before a selection.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia

Partial Public Class frmFanCentrifugalSelect
	Inherits Form

#Region "Implementation - code changes"


#Region " Selection | Set Fan Groups "

	' Metodo chiamato in fase di caricamento dei risultati della ricerca per scegliere solo uno tipo di fan groups
	Public Sub SetFanGroups(ByVal value As String, ByVal category As Integer)

		' Stored on the form because btnSelect_ItemClick reads Category later to decide on the
		' pressure basis and the plenum and outlet sizes.
		Me.Category = category

		' FanGroups starts with just the requested group; checkProduct_CheckChanged replaces it if
		' one of the new boxes gets checked below.
		FanGroups.Clear()
		FanGroups.Add(value)

		' Both licence values go into the group query with the category and "CENT", so which
		' groups appear depends on the licence as well as the category.
		Dim programModeIndex As Integer = frmMain.Licence("Program Mode").AsInteger(0)
		Dim licenceLevel As Integer = frmMain.Licence("LicenceLevel").AsInteger(1)

		Using tFanGroupsTA As New dbRALVOTROTableAdapters.tFanGroupsTableAdapter
			Using tFanGroupsDT As New dbRALVOTRO.tFanGroupsDataTable
				tFanGroupsTA.FillByCategory(tFanGroupsDT, category, "CENT", programModeIndex, licenceLevel)

				' Disposing a control removes it from its parent's Controls collection, so index 0
				' is a new box each time and the loop ends when the panel is empty.
				While scrollProducts.Controls.Count > 0
					scrollProducts.Controls(0).Dispose()
				End While
				scrollProducts.Controls.Clear()
				Dim nextTop As Integer = 0

				For i As Integer = 0 To tFanGroupsDT.Rows.Count - 1
					' Boxes are stacked 20 pixels apart, so the third group sits at top 40.
					Dim cb As New DevExpress.XtraEditors.CheckEdit()
					cb.Name = "chk" & tFanGroupsDT(i).fFanGroupId
					cb.Text = tFanGroupsDT(i).fFanGroupId
					cb.Location = New Point(6, nextTop)
					cb.Size = New Size(65, 20)
					' The handler is attached before Checked is set, so checking the matching box
					' below runs checkProduct_CheckChanged while the list is still being built. At
					' that point FanGroups holds only the boxes added so far, and the design query
					' and ClearResultGrid run too.
					AddHandler cb.CheckedChanged, AddressOf checkProduct_CheckChanged
					Me.scrollProducts.Controls.Add(cb)

					' If no row matches value, the handler never fires here, FanGroups stays as
					' the single value and the design buttons keep their earlier state.
					If tFanGroupsDT(i).fFanGroupId = value Then
						cb.Checked = True
					End If

					nextTop += 20
				Next
			End Using
		End Using

		' Motor Brands and Power Options
		With cmbMotorBrand.Properties
			.DataSource = Nothing
			.Columns.Clear()
			Using tA As New dbRALVOTROTableAdapters.vMotorBrandsTableAdapter
				Dim dt As dbRALVOTRO.vMotorBrandsDataTable = tA.GetData()
				' For category 3 an extra "PM Motor" row is added to the in-memory brand table
				' before it is bound, so it appears only in this list.
				If category = 3 Then dt.AddvMotorBrandsRow("PM Motor")
				.DataSource = dt
				' Sized to the row count so every brand shows without scrolling, including the
				' added row.
				.DropDownRows = dt.Count
			End Using
			.DisplayMember = "fBrand"
			.ValueMember = "fBrand"
			Dim brandColumn As New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fBrand")
			brandColumn.Visible = True
			.Columns.Add(brandColumn)
			.ShowHeader = False
			.ShowFooter = False
			.PopupWidth = 50
			.PopupFormMinSize = New System.Drawing.Size(50, 30)
		End With
		' Selects the first brand, which is what btnSelect_ItemClick sends as MotorBrand unless
		' the user changes it.
		Me.cmbMotorBrand.ItemIndex = 0

		' These columns are made visible first so that any category other than 3 restores them
		' after an earlier category 3 call hid them.
		colTotalEfficiency.Visible = True
		colVelocity.Visible = True
		colClass.Visible = True
		colStyle.Visible = True

		' Runs after the check box loop, so for categories 3 and 5 the Construction set here
		' replaces any value the check box handler chose during that loop.
		Select Case category

			Case 3
				grpPlenumSize.Location = New Point(741, 3)
				grpOutletSize.Location = New Point(741, 144)

				grpDesign.Visible = False
				grpHanding.Visible = False
				grpPlenumSize.Visible = True
				grpOutletSize.Visible = True

				grpMinClass.Enabled = False
				grpFanStyles.Enabled = False
				Me.Construction = "Plenum"
				grpDrive.Enabled = True

				' Category 3 forces direct drive, which btnSelect_ItemClick turns into
				' DriveType.Direct and SelectionType.UserDefined.
				radDirect.Checked = True
				radBelt.Enabled = False

				colTotalEfficiency.Visible = False
				colVelocity.Visible = False
				colClass.Visible = False
				colStyle.Visible = False

			Case 5
				Construction = "FanBox"

				grpDesign.Location = New Point(741, 3)
				grpHanding.Location = New Point(857, 3)
				grpDesign.Visible = False
				grpHanding.Visible = True
				grpPlenumSize.Visible = False
				grpOutletSize.Visible = False

				grpDrive.Enabled = False
				radBelt.Checked = True
				radBelt.Enabled = True

			Case 8

				grpDesign.Location = New Point(741, 3)
				grpHanding.Location = New Point(857, 3)
				grpDesign.Visible = True
				grpHanding.Visible = True
				grpPlenumSize.Visible = False
				grpOutletSize.Visible = False

				grpDrive.Enabled = True
				radBelt.Checked = True
				radBelt.Enabled = True
				grpMinClass.Enabled = True
				grpFanStyles.Enabled = True

			Case Else

				grpDesign.Location = New Point(741, 3)
				grpHanding.Location = New Point(857, 3)
				grpDesign.Visible = True
				grpHanding.Visible = True
				grpPlenumSize.Visible = False
				grpOutletSize.Visible = False

				grpDrive.Enabled = False
				radBelt.Checked = True
				radBelt.Enabled = True
				grpMinClass.Enabled = True
				grpFanStyles.Enabled = True

		End Select

		' For category 8 the outlet radio group is relabelled as discharge and suction, and
		' btnSelect_ItemClick turns index 0 into PressureBasis.Outlet and index 1 into Inlet.
		' Other categories reuse the same two items as ducted and free.
		If category = 8 Then
			' ON/OFF
			grpOutletBasis.Text = grpBasis.Text
			radOutlet.Properties.Items(0).Description = radDischarge.Text
			radOutlet.Properties.Items(1).Description = radSuction.Text
		Else
			grpOutletBasis.Text = grpOutlet.Text
			radOutlet.Properties.Items(0).Description = radDucted.Text
			radOutlet.Properties.Items(1).Description = radFree.Text
		End If

		' Called last so the style choice sees the final category layout and Construction.
		SelectFanStyles()

	End Sub

#End Region


	''' <summary>
	''' Fires for every fan group check box. It keeps at least one box checked and rebuilds
	''' FanGroups, the design buttons and the default construction from the checked set.
	''' </summary>
	Private Sub checkProduct_CheckChanged(ByVal sender As Object, ByVal e As EventArgs)

		Dim checkedCount As Integer

		For i As Integer = 0 To Me.scrollProducts.Controls.Count - 1
			' DirectCast needs every control in scrollProducts to be a CheckEdit, as SetFanGroups
			' adds them; any other control would throw here.
			Dim control As DevExpress.XtraEditors.CheckEdit = DirectCast(Me.scrollProducts.Controls(i), DevExpress.XtraEditors.CheckEdit)
			If control.Checked Then
				checkedCount += 1
			End If
		Next

		' Unchecking the last box re-checks it, which raises this handler again with a count of 1,
		' so FanGroups is never left empty.
		If checkedCount = 0 Then
			CType(sender, DevExpress.XtraEditors.CheckEdit).Checked = True
		Else
			FanGroups.Clear()
			For i As Integer = 0 To Me.scrollProducts.Controls.Count - 1
				Dim control As DevExpress.XtraEditors.CheckEdit = DirectCast(Me.scrollProducts.Controls(i), DevExpress.XtraEditors.CheckEdit)
				If control.Checked Then
					FanGroups.Add(Me.scrollProducts.Controls(i).Text)
				End If
			Next
		End If

		Dim placeholders As String = ""
		For i As Integer = 0 To FanGroups.Count - 1
			' SQLite matches the unnamed parameters by position, not by name, so the order of the "?" marks
			' must match the order of the AddWithValue calls below. For example, three groups give
			' "?,?,?".
			placeholders = placeholders & "?"
			If i <> FanGroups.Count - 1 Then placeholders = placeholders & ","
		Next

		Dim sqlQuery As String = String.Format("SELECT * FROM tFanGroups WHERE COMPILE = TRUE AND fFanGroupId IN ({0})", placeholders)

		' All six design rows are collapsed and every design button hidden first, so only designs
		' offered by at least one checked group show. For example, a group with single scroll plus
		' a group with twin frame opens rows 0 and 3 at 55.
		tblDesign.RowStyles(0).Height = 0
		tblDesign.RowStyles(1).Height = 0
		tblDesign.RowStyles(2).Height = 0
		tblDesign.RowStyles(3).Height = 0
		tblDesign.RowStyles(4).Height = 0
		tblDesign.RowStyles(5).Height = 0
		btnSingleScroll.Visible = False
		btnSingleFrame.Visible = False
		btnTwinScroll.Visible = False
		btnTwinFrame.Visible = False
		btnSingleSupport.Visible = False
		btnSmokespill.Visible = False
		btnTriFrame.Visible = False

		Using tFanGroupsTA As New Mono.Data.Sqlite.SqliteDataAdapter(sqlQuery, Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.ConnectionString)
			For i As Integer = 0 To FanGroups.Count - 1
				tFanGroupsTA.SelectCommand.Parameters.AddWithValue("p" & i, FanGroups(i))
			Next
			Using tFanGroupsDT As New dbRALVOTRO.tFanGroupsDataTable
				tFanGroupsTA.Fill(tFanGroupsDT)

				For i As Integer = 0 To tFanGroupsDT.Rows.Count - 1
					If tFanGroupsDT(i).fSingleScroll Then
						tblDesign.RowStyles(0).Height = 55
						btnSingleScroll.Visible = True
					End If
					If tFanGroupsDT(i).fSingleFrame Then
						tblDesign.RowStyles(1).Height = 55
						btnSingleFrame.Visible = True
					End If
					If tFanGroupsDT(i).fTwinScroll Then
						tblDesign.RowStyles(2).Height = 55
						btnTwinScroll.Visible = True
					End If
					If tFanGroupsDT(i).fTwinFrame Then
						tblDesign.RowStyles(3).Height = 55
						btnTwinFrame.Visible = True
					End If
					If tFanGroupsDT(i).fSingleSupport Then
						tblDesign.RowStyles(4).Height = 55
						btnSingleSupport.Visible = True
					End If
					If tFanGroupsDT(i).fSmokeSpill Then
						tblDesign.RowStyles(5).Height = 55
						btnSmokespill.Visible = True
					End If

					' The tri-frame row is found from the button's position rather than a fixed
					' index and is shown only when the "CBP" group is among the checked ones.
					If tFanGroupsDT(i).fFanGroupId = "CBP" Then
						tblDesign.RowStyles(tblDesign.GetRow(btnTriFrame)).Height = 57
						btnTriFrame.Visible = True
					End If

				Next i

			End Using
		End Using

		' Picks the default construction in a fixed order: single frame, then single scroll, twin
		' scroll, twin frame, single support, smoke spill. Tri-frame is never picked here, and if
		' no row is open Construction keeps its earlier value. The value comes from the chosen
		' button's Tag.
		If tblDesign.RowStyles(1).Height <> 0 Then
			btnSingleFrame.Checked = True
			Construction = btnSingleFrame.Tag
		ElseIf tblDesign.RowStyles(0).Height <> 0 Then
			btnSingleScroll.Checked = True
			Construction = btnSingleScroll.Tag
		ElseIf tblDesign.RowStyles(2).Height <> 0 Then
			btnTwinScroll.Checked = True
			Construction = btnTwinScroll.Tag
		ElseIf tblDesign.RowStyles(3).Height <> 0 Then
			btnTwinFrame.Checked = True
			Construction = btnTwinFrame.Tag
		ElseIf tblDesign.RowStyles(4).Height <> 0 Then
			btnSingleSupport.Checked = True
			Construction = btnSingleSupport.Tag
		ElseIf tblDesign.RowStyles(5).Height <> 0 Then
			btnSmokespill.Checked = True
			Construction = btnSmokespill.Tag
		End If

		SelectFanStyles()

		' Results from the old group set no longer match, so the grid is emptied after each
		' change.
		ClearResultGrid()

	End Sub

	Private Sub btnBack_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBack.ItemClick
		' Hide keeps the form instance and its inputs for the next time it is shown.
		Me.Hide()
	End Sub

	Private Sub btnShowTech_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnShowTech.ItemClick
		GridToTechnical()
	End Sub

	Private Sub btnSelect_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSelect.ItemClick

		Try

			' The UI is locked while the selection runs; the Finally block at the end unlocks it,
			' including when an input check below leaves with Exit Sub.
			Me.Cursor = Cursors.WaitCursor
			btnSelect.Enabled = False
			pnlInput.Enabled = False
			If My.Settings.ShowDebug Then
				frmDebug.lstDebug.Items.Clear()
			End If
			' Lets the disabled controls and cursor repaint before the selection work blocks the
			' UI thread.
			Application.DoEvents()
			ClearResultGrid()
			trResults.Focus()

			' Centres the progress panel across the form and places its top at half the form
			' height; with a 1000-pixel form and a 300-pixel panel, X is 500 - 150 = 350.
			pnlSelectingCentrifugal.Location = New Point(Size.Width / 2 - pnlSelectingCentrifugal.Width / 2, Size.Height / 2)
			pnlSelectingCentrifugal.Show()

			ResultInformation.Clear()

			With SelectionInformation
				Try
					' Assigning the text or editor value converts it; a failed conversion shows
					' the duty message and stops before any selection is made.
					.Volume = txtVolume.Text
					.Pressure = txtPressure.EditValue
				Catch ex As Exception
					MessageBox.Show(lblPleaseCheckDuty.Text)
					Exit Sub
				End Try
				.VolumeType = Drabetec.Cheetah2.Constants.VolumeType.Total
				.VolumeUnit = cmbVolumeUnit.EditValue
				.PressureUnit = cmbPressureUnit.EditValue
				.PressureType = radPressureType.EditValue
				.PowerUnit = My.Settings.PowerUnit
				.VelocityUnit = My.Settings.VelocityUnit
				.IncludeNonStandard = My.Settings.ShowNonStandard

				Try
					.Conditions.OperatingTemperature = txtTemp.EditValue
				Catch ex As Exception
					MessageBox.Show(lblPleaseCheckTemperature.Text)
					Exit Sub
				End Try
				.Conditions.TemperatureUnit = My.Settings.TemperatureUnit

				Try
					.Conditions.Altitude = txtAltitude.EditValue
				Catch ex As Exception
					MessageBox.Show(lblPleaseCheckAltitude.Text)
					Exit Sub
				End Try
				.Conditions.AltitudeUnit = My.Settings.DistanceUnit

				If Category = 8 Then
					' ON/OFF
					.PressureBasis = If(radOutlet.SelectedIndex = 0, Drabetec.Cheetah2.Constants.PressureBasis.Outlet, Drabetec.Cheetah2.Constants.PressureBasis.Inlet)
				End If

				' If neither drive option is checked, the drive falls back to belt.
				If radBelt.Checked Then
					.DriveType = Drabetec.Cheetah2.Constants.DriveType.Belt
				ElseIf radDirect.Checked Then
					.DriveType = Drabetec.Cheetah2.Constants.DriveType.Direct
				Else
					.DriveType = Drabetec.Cheetah2.Constants.DriveType.Belt
				End If

				' Index 0 of the frequency list means 50 Hz; any other index means 60 Hz.
				If cmbHz.SelectedIndex = 0 Then
					.Hertz = 50
				Else
					.Hertz = 60
				End If

				.MotorBrand = cmbMotorBrand.EditValue
				.MotorVoltage = 400

				Try
					' The editor holds a percentage, so 115 becomes a service factor of 1.15.
					.ServiceFactor = Convert.ToDouble(txtServiceFactor.Value / New Decimal(100))
				Catch ex As Exception
					MessageBox.Show(lblServiceFactor.Text)
					Exit Sub
				End Try

				' Unlike the other inputs, a bad sound entry does not stop the run; the saved
				' settings are used instead. Propagation index 0 maps to 11 and anything else to
				' 7.
				Try
					.SoundDistance = Convert.ToDouble(txtSoundDistance.Value)
					.SoundDistanceUnit = Drabetec.Cheetah2.Constants.DistanceUnit.m
					.SoundPropergation = IIf(radPropergationType.SelectedIndex = 0, 11, 7)
				Catch ex As Exception
					.SoundDistance = My.Settings.SoundDistance
					.SoundDistanceUnit = Drabetec.Cheetah2.Constants.DistanceUnit.m
					.SoundPropergation = IIf(My.Settings.SoundPropagationType = 0, 11, 7)
				End Try

				' If none of the three arrangement buttons is checked, Arrangement and Position
				' keep whatever SelectionInformation held from an earlier run; the same applies to
				' Handing below.
				If btnBareShaft.Checked Then
					.Arrangement = Drabetec.Cheetah2.Constants.FanArrangement.BareShaft
					.Position = Drabetec.Cheetah2.Constants.MotorPosition.Integrated
				ElseIf btnPositionZ.Checked Then
					.Arrangement = Drabetec.Cheetah2.Constants.FanArrangement.BeltOrCoupling
					.Position = Drabetec.Cheetah2.Constants.MotorPosition.Z
				ElseIf btnPositionW.Checked Then
					.Arrangement = Drabetec.Cheetah2.Constants.FanArrangement.BeltOrCoupling
					.Position = Drabetec.Cheetah2.Constants.MotorPosition.W
				End If

				If radClassI.Checked Then
					.MinClass = "I"
				ElseIf radClassII.Checked Then
					.MinClass = "II"
				Else
					.MinClass = "III"
				End If
				.MinStyle = Me.MinStyle
				.Construction = Me.Construction

				If radLight.Checked Then
					.Bearing = Drabetec.Cheetah2.Constants.BearingLoad.Light
				ElseIf radMedium.Checked Then
					.Bearing = Drabetec.Cheetah2.Constants.BearingLoad.Medium
				ElseIf radHeavy.Checked Then
					.Bearing = Drabetec.Cheetah2.Constants.BearingLoad.Heavy
				Else
					.Bearing = Drabetec.Cheetah2.Constants.BearingLoad.NotApplied
				End If

				If btnCCW180.Checked Then
					.Handing = Drabetec.Cheetah2.Constants.FanHanding.CCW180
				ElseIf btnCCW270.Checked Then
					.Handing = Drabetec.Cheetah2.Constants.FanHanding.CCW270
				ElseIf btnCCW360.Checked Then
					.Handing = Drabetec.Cheetah2.Constants.FanHanding.CCW360
				ElseIf btnCCW90.Checked Then
					.Handing = Drabetec.Cheetah2.Constants.FanHanding.CCW90
				ElseIf btnCW180.Checked Then
					.Handing = Drabetec.Cheetah2.Constants.FanHanding.CW180
				ElseIf btnCW270.Checked Then
					.Handing = Drabetec.Cheetah2.Constants.FanHanding.CW270
				ElseIf btnCW360.Checked Then
					.Handing = Drabetec.Cheetah2.Constants.FanHanding.CW360
				ElseIf btnCW90.Checked Then
					.Handing = Drabetec.Cheetah2.Constants.FanHanding.CW90
				End If

				' Plenum and outlet sizes are read only for category 3; for a round outlet the
				' diameter goes in OutletWidthOrDiameter and OutletLength is 0. Other categories
				' send zero sizes with a round outlet.
				If Category = 3 Then

					Try
						.PlenumWidth = txtPlenumWidth.Text
						.PlenumHeight = txtPlenumHeight.Text
						.PlenumLength = txtPlenumLength.Text
					Catch ex As Exception
						MessageBox.Show(lblPleaseCheckPlenumSize.Text)
						Exit Sub
					End Try

					Try
						.OutletRound = chkOutletRound.Checked
						If .OutletRound Then
							.OutletWidthOrDiameter = txtOutletDiameter.Text
							.OutletLength = 0
						Else
							.OutletWidthOrDiameter = txtOutletWidth.Text
							.OutletLength = txtOutletLength.Text
						End If
					Catch ex As Exception
						MessageBox.Show(lblPleaseCheckOutletSize.Text)
						Exit Sub
					End Try

				Else
					.PlenumWidth = 0
					.PlenumHeight = 0
					.PlenumLength = 0

					.OutletLength = 0
					.OutletRound = True
					.OutletWidthOrDiameter = 0
				End If

				.MinimumDuty = My.Settings.MinimumDuty
				.MaximumDuty = My.Settings.MaximumDuty


				' Direct drive gives a user-defined selection; belt drive gives an optimized one.
				If radDirect.Checked Then
					.SelectionType = Drabetec.Cheetah2.Constants.SelectionType.UserDefined
				Else
					.SelectionType = Drabetec.Cheetah2.Constants.SelectionType.Optimized
				End If
				.InterpolationType = Drabetec.Cheetah2.Constants.InterpolationType.None
				.PitchAngleStepping = 0
				.FanType = Drabetec.Cheetah2.Constants.FanType.Centrifugal

				' Column captions are rebuilt on every run so the unit suffixes follow the current
				' power and velocity settings.
				trResults.Columns("colVelocity").Caption = clsLanguageEngine.Lang(Me.Name & ".colVelocity", "+|+") & " (" & Drabetec.Cheetah2.Conversion.VelocityUnitToString(SelectionInformation.VelocityUnit, Nothing) & ")"
				trResults.Columns("colPower").Caption = clsLanguageEngine.Lang(Me.Name & ".colPower", "+|+") & " (" & Drabetec.Cheetah2.Conversion.PowerUnitToString(SelectionInformation.PowerUnit, Nothing) & ")"
				trResults.Columns("colTotalEfficiency").Caption = clsLanguageEngine.Lang(Me.Name & ".colTotalEfficiency", "+|+") & " (%)"
				trResults.Columns("colStaticEfficiency").Caption = clsLanguageEngine.Lang(Me.Name & ".colStaticEfficiency", "+|+") & " (%)"
				trResults.Columns("colSoundLevel").Caption = clsLanguageEngine.Lang(Me.Name & ".colSoundLevel", "+|+") & " (LwA)"
				trResults.Columns("colSpeed").Caption = clsLanguageEngine.Lang(Me.Name & ".colSpeed", "+|+") & " (rpm)"
				trResults.Columns("colRating").Caption = clsLanguageEngine.Lang(Me.Name & ".colRating", "+|+") & " (kW)"
				trResults.Columns("colSFP").Caption = clsLanguageEngine.Lang(Me.Name & ".colSFP", "+|+") & " (W/l/s)"

				' Earlier results on the shared selection object are cleared before the new run.
				.ResultInfo = Nothing

				' Passes the groups checked through checkProduct_CheckChanged, or the single group
				' set by SetFanGroups.
				.FanGroups = FanGroups

				RALVOTRO.Selection(SelectionInformation, True)

			End With

		Finally
			' Runs on success, on an exception and on every Exit Sub above, so the form is never
			' left locked.
			pnlSelectingCentrifugal.Hide()
			pnlInput.Enabled = True
			btnSelect.Enabled = True
			Me.Cursor = Cursors.Default
		End Try

	End Sub

#End Region

End Class
