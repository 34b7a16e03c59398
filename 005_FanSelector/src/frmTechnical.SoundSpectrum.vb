' Fills the sound tab of the technical form from the fan's saved sound design, or starts a new
' empty design when there is none, and then switches to that tab. ProcessSoundDesign binds the
' duct type, noise criterion and outlet type lookups to database tables. It also fills any blank
' fan sound power and duty boxes from the fan selection. The duct type handler rebuilds the sub
' duct list, and the sub duct handler turns the length box on or off. The noise criterion handler
' copies limits for each band into the NC boxes and writes the choice back to myFan.SoundDesign,
' so the design object must exist before ProcessSoundDesign runs.
Imports System.Runtime.InteropServices.Marshal
Imports Drabetec.Cheetah2.ObnoNia
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.Constants
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Partial Public Class frmTechnical
    Inherits System.Windows.Forms.Form


#Region " Sound Spectrum "

    ''' <summary>
    ''' Has two paths. With a saved design, each stored value is copied into its box; without one, a
    ''' new SoundDesign is created and every box is cleared. Both paths then call
    ''' ProcessSoundDesign, so the lookups are bound and empty boxes get defaults from the
    ''' selection.
    ''' </summary>
    Private Sub btnSound_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSound.ItemClick

        If myFan.SoundDesign IsNot Nothing Then

            Try
                ' Stays True while the saved values are copied in; the Finally block resets it
                ' even when a step throws.
                loadingFan = True

                PopulateDuctWorkSystemGrid()

                With myFan.SoundDesign
                    txtOutletWidth.Text = .OutletWidthMM
                    txtOutletHeight.Text = .OutletHeightMM
                    txtRoomSizeHeight.Text = .RoomSizeHeightM
                    txtRoomSizeLength.Text = .RoomSizeLengthM
                    txtRoomSizeWidth.Text = .RoomSizeWidthM
                    txtSoundReachingRoom.Text = .SoundReachingRoomPC
                    txtReverberationTime.Text = .ReverberationTimeS
                    txtSoundReachingOutlet.Text = .SoundReachingOutletPC
                    txtDistanceToListener.Text = .DistanceToListenerM
                    ' Indexes 0 to 7 of the band arrays map in order to the 63, 125, 250, 500,
                    ' 1000, 2000, 4000 and 8000 Hz boxes; the same mapping is used for RequireddB
                    ' and TreatmentRequired.
                    txtSWL63.Text = .FanSWLdB(0)
                    txtSWL125.Text = .FanSWLdB(1)
                    txtSWL250.Text = .FanSWLdB(2)
                    txtSWL500.Text = .FanSWLdB(3)
                    txtSWL1000.Text = .FanSWLdB(4)
                    txtSWL2000.Text = .FanSWLdB(5)
                    txtSWL4000.Text = .FanSWLdB(6)
                    txtSWL8000.Text = .FanSWLdB(7)

                    txtNC63.Text = .RequireddB(0)
                    txtNC125.Text = .RequireddB(1)
                    txtNC250.Text = .RequireddB(2)
                    txtNC500.Text = .RequireddB(3)
                    txtNC1000.Text = .RequireddB(4)
                    txtNC2000.Text = .RequireddB(5)
                    txtNC4000.Text = .RequireddB(6)
                    txtNC8000.Text = .RequireddB(7)

                    ' These are the treatment figures stored with the design, shown as they are;
                    ' nothing here recalculates them.
                    txtReq63.Text = .Calculations.TreatmentRequired(0)
                    txtReq125.Text = .Calculations.TreatmentRequired(1)
                    txtReq250.Text = .Calculations.TreatmentRequired(2)
                    txtReq500.Text = .Calculations.TreatmentRequired(3)
                    txtReq1000.Text = .Calculations.TreatmentRequired(4)
                    txtReq2000.Text = .Calculations.TreatmentRequired(5)
                    txtReq4000.Text = .Calculations.TreatmentRequired(6)
                    txtReq8000.Text = .Calculations.TreatmentRequired(7)

                    ' reconstitute the selected attenuators to those that had been 'best'
                    tlAttenuators.Nodes.Clear()
                    ' Redraw and unbound loading are suspended while the rows are appended, and
                    ' the Finally block ends both even if an attenuator fails part way.
                    Try
                        tlAttenuators.BeginUpdate()
                        tlAttenuators.BeginUnboundLoad()
                        Dim addedNode As DevExpress.XtraTreeList.Nodes.TreeListNode

                        ' One list is reused for every row. It is cleared at the start of each
                        ' pass, and ToArray hands each node its own array. The order of the values
                        ' must match the tree list columns: module, type, length, width, height,
                        ' velocity rounded to 2 places, pressure loss, then the eight band
                        ' attenuations.
                        Dim values As New ArrayList()
                        For Each att As Attenuator In .Attenuators.Attenuators
                            addedNode = Nothing
                            values.Clear()
                            values.Add(att.ModuleStr)
                            values.Add(att.TypeStr)
                            values.Add(att.Length)
                            values.Add(att.Width)
                            values.Add(att.Height)
                            values.Add(Math.Round(att.Velocity, 2))
                            values.Add(att.PressureLoss)
                            values.Add(att.Attenuation63Hz)
                            values.Add(att.Attenuation125Hz)
                            values.Add(att.Attenuation250Hz)
                            values.Add(att.Attenuation500Hz)
                            values.Add(att.Attenuation1000Hz)
                            values.Add(att.Attenuation2000Hz)
                            values.Add(att.Attenuation4000Hz)
                            values.Add(att.Attenuation8000Hz)
                            ' addedNode is reset to Nothing just above and passed as the parent,
                            ' so each attenuator becomes a top-level row; three attenuators give
                            ' three root rows. The Tag keeps the Attenuator object itself for
                            ' later use.
                            addedNode = tlAttenuators.AppendNode(values.ToArray(), addedNode)
                            addedNode.Tag = att
                        Next
                    Catch ex As Exception

                    Finally
                        tlAttenuators.EndUpdate()
                        tlAttenuators.EndUnboundLoad()
                    End Try
                    ' The button is only usable when at least one attenuator row was loaded.
                    btnSetActiveAttenuator.Enabled = tlAttenuators.Nodes.Count > 0

                    ' Any attenuator type other than Rectangular selects the circular option.
                    If .TypeOfAttenuator = AttenuatorType.Rectangular Then
                        radRectangular.Checked = True
                    Else
                        radCircular.Checked = True
                    End If
                    txtAttenuatorWidthOrDiameter.Text = .DuctWidthOrDiameterAtAttenuatorMM
                    txtAttenuatorHeight.Text = .DuctHeightAtAttenuatorMM

                    ' The saved criterion is kept first because ProcessSoundDesign, on its first
                    ' run, sets the lookup to the first table row and calls the criterion handler.
                    ' That handler overwrites RequiredNoiseRatingCriteria and the NC boxes, so the
                    ' saved value is put back afterwards.
                    Dim savedCriterion As Object = .RequiredNoiseRatingCriteria
                    ProcessSoundDesign()
                    ddlNoiseRatingCriterion.EditValue = savedCriterion
                    ' The outlet type is restored after ProcessSoundDesign for the same reason:
                    ' its first run sets the lookup to the first outlet row.
                    ddlOutletType.EditValue = .OutletType
                End With

            Catch ex As Exception
            Finally
                loadingFan = False
            End Try

        Else
            ' A new empty design is created before anything else, because the criterion handler
            ' reached through ProcessSoundDesign writes into myFan.SoundDesign.
            myFan.SoundDesign = New SoundDesign()

            txtDuctWidth.Text = ""
            txtDuctHeight.Text = ""
            txtDuctLength.Text = ""
            tlDuctworkSystem.Nodes.Clear()

            txtOutletHeight.Text = ""
            txtOutletWidth.Text = ""
            txtRoomSizeHeight.Text = ""
            txtRoomSizeLength.Text = ""
            txtRoomSizeWidth.Text = ""
            txtSoundReachingRoom.Text = ""
            txtReverberationTime.Text = ""
            txtSoundReachingOutlet.Text = ""
            txtDistanceToListener.Text = ""
            ' The sound power boxes are left blank so that ProcessSoundDesign refills them from
            ' the fan's inlet spectrum.
            txtSWL63.Text = ""
            txtSWL125.Text = ""
            txtSWL250.Text = ""
            txtSWL500.Text = ""
            txtSWL1000.Text = ""
            txtSWL2000.Text = ""
            txtSWL4000.Text = ""
            txtSWL8000.Text = ""

            txtNC63.Text = ""
            txtNC125.Text = ""
            txtNC250.Text = ""
            txtNC500.Text = ""
            txtNC1000.Text = ""
            txtNC2000.Text = ""
            txtNC4000.Text = ""
            txtNC8000.Text = ""

            txtReq63.Text = ""
            txtReq125.Text = ""
            txtReq250.Text = ""
            txtReq500.Text = ""
            txtReq1000.Text = ""
            txtReq2000.Text = ""
            txtReq4000.Text = ""
            txtReq8000.Text = ""

            ' Blank volume and pressure boxes are what make ProcessSoundDesign reload them from
            ' the current selection.
            txtVolume.Text = ""
            txtPressure.Text = ""
            txtAttenuatorWidthOrDiameter.Text = ""
            txtAttenuatorHeight.Text = ""

            tlAttenuators.Nodes.Clear()

            ProcessSoundDesign()
        End If

        ' Both paths end by showing the sound tab.
        tcTechScreen.SelectedTabPage = tpSound
    End Sub

    ''' <summary>
    ''' The duct type lookup is rebound on every call. The criterion and outlet lookups are bound
    ''' only while they have no visible column, which is true only before their first binding, so
    ''' later calls keep the user's choice. Blank sound power and duty boxes are then filled.
    ''' </summary>
    Public Sub ProcessSoundDesign()
        ' ducts
        With ddlDuctType.Properties
            .DataSource = Nothing
            .Columns.Clear()

            ' Stays 0 when the duct type table has no rows, and the lookup is then set to 0.
            Dim defaultId As Integer = 0
            Using adpt As New dbRALVOTROTableAdapters.tDuctTypeTableAdapter
                Dim dt As dbRALVOTRO.tDuctTypeDataTable = adpt.GetData
                .DataSource = dt
                ' The popup height equals the row count, so every row shows without scrolling.
                .DropDownRows = dt.Count
                If dt.Count > 0 Then
                    defaultId = dt.Item(0).fDuctTypeId
                End If
            End Using
            .ValueMember = "fDuctTypeId"
            .DisplayMember = "fDuctType"

            ' The name column is visible and the id column is hidden, so the popup shows only
            ' names while ValueMember still resolves ids.
            Dim col As New LookUpColumnInfo("fDuctType")
            col.Visible = True
            .Columns.Add(col)
            col = New LookUpColumnInfo("fDuctTypeId")
            col.Visible = False
            .Columns.Add(col)
            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New System.Drawing.Size(50, 30)

            ddlDuctType.EditValue = defaultId
            ' The handler is called directly so the sub duct list is rebuilt even when the default
            ' id equals the current value and no change event would be raised.
            ddlDuctType_EditValueChanged(ddlDuctType, Nothing)
        End With

        ' noise rating criterion
        If ddlNoiseRatingCriterion.Properties.Columns.VisibleCount = 0 Then

            ' This block only runs on the first binding; adding the visible rating column below
            ' makes VisibleCount non-zero for later calls.
            With ddlNoiseRatingCriterion.Properties
                .DataSource = Nothing
                .Columns.Clear()

                ' "NC-70" is used only when the criterion table is empty; otherwise the first
                ' row's rating is the default.
                Dim defaultId As String = "NC-70"
                Using adpt As New dbRALVOTROTableAdapters.tNoiseRatingCriterionTableAdapter
                    Dim ds As dbRALVOTRO.tNoiseRatingCriterionDataTable = adpt.GetData
                    .DataSource = ds
                    .DropDownRows = ds.Count
                    If ds.Count > 0 Then
                        defaultId = ds.Item(0).fRating
                    End If
                    ' The refresh happens while the new data source is in place, before the
                    ' columns are rebuilt.
                    ddlNoiseRatingCriterion.Refresh()
                End Using
                .ValueMember = "fRating"
                .DisplayMember = "fRating"

                Dim col As New LookUpColumnInfo("fRating")
                col.Visible = True
                .Columns.Add(col)

                .ShowHeader = False
                .ShowFooter = False
                .PopupWidth = 50
                .PopupFormMinSize = New System.Drawing.Size(50, 30)

                ddlNoiseRatingCriterion.EditValue = defaultId
                ' The handler is called directly so the NC boxes and RequiredNoiseRatingCriteria
                ' are filled even if the default equals the current value.
                ddlNoiseRatingCriterion_EditValueChanged(ddlNoiseRatingCriterion, Nothing)
            End With
        End If

        ' Outlet Type
        If ddlOutletType.Properties.Columns.VisibleCount = 0 Then
            With ddlOutletType.Properties
                .DataSource = Nothing
                .Columns.Clear()

                ' The default is 0 when the outlet table is empty. Unlike the other lookups, no
                ' handler is called after the value is set.
                Dim defaultVal As Integer = 0
                Using adpt As New dbRALVOTROTableAdapters.tOutletTypeTableAdapter
                    Dim ds As dbRALVOTRO.tOutletTypeDataTable = adpt.GetData
                    .DataSource = ds
                    .DropDownRows = ds.Count
                    If ds.Count > 0 Then
                        defaultVal = ds.Item(0).fOutletTypeId
                    End If
                End Using
                .ValueMember = "fOutletTypeId"
                .DisplayMember = "fOutletType"

                Dim col As New LookUpColumnInfo("fOutletType")
                col.Visible = True
                .Columns.Add(col)
                col = New LookUpColumnInfo("fOutletTypeId")
                col.Visible = False
                .Columns.Add(col)

                .ShowHeader = False
                .ShowFooter = False
                .PopupWidth = 50
                .PopupFormMinSize = New System.Drawing.Size(50, 30)

                ddlOutletType.EditValue = defaultVal
            End With
        End If

        ' if not imported, grab the fan sound data from 
        ' the selection spectra
        If txtSWL63.Text = "" Or txtSWL63.Text = "0" Then
            ' A box is treated as not imported when it is blank or exactly "0"; a text such as
            ' "0.0" is kept. Values are rounded to one decimal, so 78.46 shows as 78.5.
            txtSWL63.Text = Math.Round(myFan.InletSpectrum.dB(0), 1)
        End If
        If txtSWL125.Text = "" Or txtSWL125.Text = "0" Then
            txtSWL125.Text = Math.Round(myFan.InletSpectrum.dB(1), 1)
        End If
        If txtSWL250.Text = "" Or txtSWL250.Text = "0" Then
            txtSWL250.Text = Math.Round(myFan.InletSpectrum.dB(2), 1)
        End If
        If txtSWL500.Text = "" Or txtSWL500.Text = "0" Then
            txtSWL500.Text = Math.Round(myFan.InletSpectrum.dB(3), 1)
        End If
        If txtSWL1000.Text = "" Or txtSWL1000.Text = "0" Then
            txtSWL1000.Text = Math.Round(myFan.InletSpectrum.dB(4), 1)
        End If
        If txtSWL2000.Text = "" Or txtSWL2000.Text = "0" Then
            txtSWL2000.Text = Math.Round(myFan.InletSpectrum.dB(5), 1)
        End If
        If txtSWL4000.Text = "" Or txtSWL4000.Text = "0" Then
            txtSWL4000.Text = Math.Round(myFan.InletSpectrum.dB(6), 1)
        End If
        If txtSWL8000.Text = "" Or txtSWL8000.Text = "0" Then
            txtSWL8000.Text = Math.Round(myFan.InletSpectrum.dB(7), 1)
        End If

        ' Only filled when blank, so a volume typed by the user is kept; the boxes are in m³/s and Pa.
        If txtVolume.Text = "" Then
            ' The selection volume is converted from its own unit and volume type to actual flow,
            ' using the selection's conditions.
            txtVolume.Value = Conversion.ChangeVolumeUnit(myFan.SelectionVolume, myFan.SelectionInformation.VolumeUnit, VolumeUnit.vuM3S, myFan.SelectionInformation.VolumeType, VolumeType.vtActual, myFan.SelectionInformation.Conditions)
        End If
        If txtPressure.Text = "" Then
            ' The static pressure of the selection is converted from its own unit to pascals.
            txtPressure.Value = Conversion.ChangePressureUnit(myFan.SelectionStaticPressure, myFan.SelectionInformation.PressureUnit, PressureUnit.puPa)
        End If
    End Sub

    ''' <summary>
    ''' Each info button loads a help page from the html folder under the application's base
    ''' directory into the information form's browser, then shows that form modally.
    ''' </summary>
    Private Sub btnNRNoiseInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNRNoiseInfo.Click
        frmInformation.htmlInformation.Navigate(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "html\noisecriteriahelp.htm"))
        frmInformation.ShowDialog()
    End Sub

    Private Sub btnReverberationInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverberationInfo.Click
        frmInformation.htmlInformation.Navigate(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "html\reverberationhelp.htm"))
        frmInformation.ShowDialog()
    End Sub

    Private Sub btnOutletTypeInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutletTypeInfo.Click
        frmInformation.htmlInformation.Navigate(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "html\outlethelp.htm"))
        frmInformation.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the sub duct list, filtered by the current duct type. The first matching row
    ''' becomes the value, or 0 when nothing matches. Setting the value then triggers the sub duct
    ''' handler, which decides whether a length can be entered.
    ''' </summary>
    Private Sub ddlDuctType_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlDuctType.EditValueChanged
        ' just duct for now
        With ddlSubDuctType.Properties
            .DataSource = Nothing
            .Columns.Clear()

            Dim defaultId As Integer = 0
            Using adpt As New dbRALVOTROTableAdapters.tSubDuctTypeTableAdapter
                Dim ds As dbRALVOTRO.tSubDuctTypeDataTable = adpt.GetDataByDuctType(ddlDuctType.EditValue)
                .DataSource = ds
                .DropDownRows = ds.Count
                If ds.Count > 0 Then
                    defaultId = ds.Item(0).fSubDuctTypeId
                End If
            End Using
            .ValueMember = "fSubDuctTypeId"
            .DisplayMember = "fSubDuctType"

            Dim col As New LookUpColumnInfo("fSubDuctType")
            col.Visible = True
            .Columns.Add(col)
            col = New LookUpColumnInfo("fSubDuctTypeId")
            col.Visible = False
            .Columns.Add(col)

            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New System.Drawing.Size(50, 30)

            ddlSubDuctType.EditValue = defaultId
        End With
    End Sub

    Private Sub ddlSubDuctType_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlSubDuctType.EditValueChanged

        ' Looks up the data row behind the selected key. When none is found, as with 0 and an
        ' empty list, the length controls keep their current state.
        Dim rowView As DataRowView = ddlSubDuctType.Properties.GetDataSourceRowByKeyValue(ddlSubDuctType.EditValue)
        If rowView IsNot Nothing Then
            ' When the sub duct type allows no length, the box, its label and its unit are
            ' disabled, and any length already typed is cleared.
            Dim allowLength As Boolean = CBool(rowView("fLengthAllowed"))
            txtDuctLength.Enabled = allowLength
            lblDuctLength.Enabled = allowLength
            lblDuctLengthUnit.Enabled = allowLength
            If allowLength = False Then
                txtDuctLength.Text = ""
            End If
        End If

    End Sub

    Private Sub ddlNoiseRatingCriterion_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlNoiseRatingCriterion.EditValueChanged
        ' The cast relies on the lookup being bound to the criterion table by ProcessSoundDesign.
        ' A rating with no matching row leaves the NC boxes untouched, and a null band value gives
        ' an empty box.
        Dim nrRow As dbRALVOTRO.tNoiseRatingCriterionRow = DirectCast(ddlNoiseRatingCriterion.Properties.DataSource, dbRALVOTRO.tNoiseRatingCriterionDataTable).FindByfRating(ddlNoiseRatingCriterion.EditValue)
        If nrRow Is Nothing = False Then
            txtNC63.Text = IIf(nrRow.Isf63Null, "", nrRow.f63)
            txtNC125.Text = IIf(nrRow.Isf125Null, "", nrRow.f125)
            txtNC250.Text = IIf(nrRow.Isf250Null, "", nrRow.f250)
            txtNC500.Text = IIf(nrRow.Isf500Null, "", nrRow.f500)
            txtNC1000.Text = IIf(nrRow.Isf1kNull, "", nrRow.f1k)
            txtNC2000.Text = IIf(nrRow.Isf2kNull, "", nrRow.f2k)
            txtNC4000.Text = IIf(nrRow.Isf4kNull, "", nrRow.f4k)
            txtNC8000.Text = IIf(nrRow.Isf8kNull, "", nrRow.f8k)
        End If

        ' isReadOnly is True for every criterion except "Custom", so only "Custom" leaves the NC
        ' fields editable.
        Dim isReadOnly As Boolean = Not (ddlNoiseRatingCriterion.EditValue = "Custom")
        txtNC63.Properties.ReadOnly = isReadOnly
        txtNC125.Properties.ReadOnly = isReadOnly
        txtNC250.Properties.ReadOnly = isReadOnly
        txtNC500.Properties.ReadOnly = isReadOnly
        txtNC1000.Properties.ReadOnly = isReadOnly
        txtNC2000.Properties.ReadOnly = isReadOnly
        txtNC4000.Properties.ReadOnly = isReadOnly
        txtNC8000.Properties.ReadOnly = isReadOnly

        ' The chosen rating is stored on the design every time, so the design object must already
        ' exist when this handler runs.
        myFan.SoundDesign.RequiredNoiseRatingCriteria = ddlNoiseRatingCriterion.EditValue
    End Sub

    ''' <summary>
    ''' Rebuilds the ductwork grid from the design's sections, one top-level row per section with
    ''' its Tag set to that section. A length of 0 or less is shown as "-"; for example, a section
    ''' with length 0 shows "-" in the length column.
    ''' </summary>
    Private Sub PopulateDuctWorkSystemGrid()
        tlDuctworkSystem.Nodes.Clear()

        Dim section As DuctWorkSection
        Dim addedNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        If myFan.SoundDesign IsNot Nothing Then
            For Each section In myFan.SoundDesign.DuctWorkSections
                Dim values As New ArrayList()
                values.Add(section.DuctTypeStr)
                values.Add(section.SubDuctTypeStr)
                values.Add(section.DuctWidth)
                values.Add(section.DuctHeight)
                ' Length is the only value given a placeholder; width and height are shown as
                ' stored.
                If section.DuctLength > 0 Then
                    values.Add(section.DuctLength)
                Else
                    values.Add("-")
                End If
                ' Passing Nothing as the parent makes every section a root row, whatever the
                ' previous node was.
                addedNode = tlDuctworkSystem.AppendNode(values.ToArray(), Nothing)
                addedNode.Tag = section
            Next
        End If
    End Sub
#End Region

End Class
