' Lets the user build a list of duct sections for a fan's sound design, work out the extra
' attenuation needed in each of eight octave bands, and pick an attenuator. Each duct section is a
' node in tlDuctworkSystem whose Tag holds its DuctWorkSection, with per-band dB corrections
' looked up from tSoundDesignDuctCorrections. RecalculateTreatment copies the form inputs and
' those tagged sections into myFan.SoundDesign, then has DataLayer fill SoundDesign.Calculations,
' and shows the treatment required. Attenuator selection and the calculation sheet both call
' RecalculateTreatment first, because they read the results it leaves on myFan. The loadingFan
' flag stops the change handlers from recalculating or clearing results while a fan is being
' loaded.
#Region "Imports"

Imports Drabetec.Cheetah2.ObnoNia
Imports Drabetec.Cheetah2
Imports DevExpress.XtraEditors.Repository
Imports MRG.Controls.UI
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors.Controls
Imports Drabetec.Cheetah2.ObnoNia.dbRALVOTROTableAdapters

#End Region

Partial Public Class frmTechnical
    Inherits System.Windows.Forms.Form

#Region "        Centrifugal Duct Fans        "

#Region "Sound Design - Duct Work"

    ''' <summary>
    ''' Adds one duct section. Height and width must be above zero, and length must be too unless
    ''' the length box is disabled; a section is added only when a correction row is found for it.
    ''' </summary>
    Private Sub btnAddDuct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDuct.Click
        ' Node is never assigned before AppendNode, so it is passed as a Nothing parent and every
        ' section lands at root level, which is the only level RecalculateTreatment reads.
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode
        If txtDuctHeight.Value > 0 And txtDuctWidth.Value > 0 And (txtDuctLength.Value > 0 Or txtDuctLength.Enabled = False) Then
            Dim newDuctworkSection As New Drabetec.Cheetah2.ObnoNia.DuctWorkSection()
            newDuctworkSection.DuctHeight = txtDuctHeight.Value
            newDuctworkSection.DuctLength = txtDuctLength.Value
            newDuctworkSection.DuctWidth = txtDuctWidth.Value
            ' The combo's EditValue holds the enum's integer code, so it is converted to Integer
            ' before the cast to the enum.
            newDuctworkSection.DuctType = CType(CType(ddlDuctType.EditValue, Integer), Constants.DuctType)
            newDuctworkSection.SubDuctType = CType(CType(ddlSubDuctType.EditValue, Integer), Constants.SubDuctType)
            newDuctworkSection.DuctTypeStr = ddlDuctType.Properties.GetDisplayText(ddlDuctType.EditValue)
            newDuctworkSection.SubDuctTypeStr = ddlSubDuctType.Properties.GetDisplayText(ddlSubDuctType.EditValue)

            ' These values fill the tree's columns by position: type, sub-type, width, height,
            ' then length or "-".
            Dim values As New System.Collections.ArrayList
            values.Add(newDuctworkSection.DuctTypeStr)
            values.Add(newDuctworkSection.SubDuctTypeStr)
            values.Add(newDuctworkSection.DuctWidth)
            values.Add(newDuctworkSection.DuctHeight)
            ' A length of zero, as when the length box is disabled, shows "-" and also skips the
            ' length scaling below.
            If newDuctworkSection.DuctLength > 0 Then
                values.Add(newDuctworkSection.DuctLength)
            Else
                values.Add("-")
            End If

            Using dta As New dbRALVOTROTableAdapters.tSoundDesignDuctCorrectionsTableAdapter
                ' The correction is looked up by duct type, sub-type and width only; height plays
                ' no part, and only the first matching row is used.
                Dim dtbl As dbRALVOTRO.tSoundDesignDuctCorrectionsDataTable = dta.GetDataByDuctSection(newDuctworkSection.DuctType, newDuctworkSection.SubDuctType, newDuctworkSection.DuctWidth)
                If dtbl.Count > 0 Then
                    Dim row As dbRALVOTRO.tSoundDesignDuctCorrectionsRow = dtbl(0)
                    ' Indexes 0 to 7 are the octave bands 63 Hz to 8 kHz, the same order used by
                    ' FanSWLdB, RequireddB and the txtReq fields.
                    newDuctworkSection.CorrectionsdB(0) = row.f63
                    newDuctworkSection.CorrectionsdB(1) = row.f125
                    newDuctworkSection.CorrectionsdB(2) = row.f250
                    newDuctworkSection.CorrectionsdB(3) = row.f500
                    newDuctworkSection.CorrectionsdB(4) = row.f1000
                    newDuctworkSection.CorrectionsdB(5) = row.f2000
                    newDuctworkSection.CorrectionsdB(6) = row.f4000
                    newDuctworkSection.CorrectionsdB(7) = row.f8000

                    ' For example, row.f250 = 0.5 with DuctLength 3 gives CorrectionsdB(2) = 1.5;
                    ' without a length the looked-up value is kept as it is.
                    If newDuctworkSection.DuctLength > 0 Then
                        'if specified multiply corrections in dB by Length
                        newDuctworkSection.CorrectionsdB(0) *= newDuctworkSection.DuctLength
                        newDuctworkSection.CorrectionsdB(1) *= newDuctworkSection.DuctLength
                        newDuctworkSection.CorrectionsdB(2) *= newDuctworkSection.DuctLength
                        newDuctworkSection.CorrectionsdB(3) *= newDuctworkSection.DuctLength
                        newDuctworkSection.CorrectionsdB(4) *= newDuctworkSection.DuctLength
                        newDuctworkSection.CorrectionsdB(5) *= newDuctworkSection.DuctLength
                        newDuctworkSection.CorrectionsdB(6) *= newDuctworkSection.DuctLength
                        newDuctworkSection.CorrectionsdB(7) *= newDuctworkSection.DuctLength
                    End If

                Else
                    ' With no matching row the method returns early: no node is added and no
                    ' recalculation runs.
                    MessageBox.Show(dlgNoDuctSections.Text)
                    Return
                End If
            End Using

            ' The Tag carries the section object itself, so the tree is what RecalculateTreatment
            ' rebuilds the sound design's duct list from.
            Node = tlDuctworkSystem.AppendNode(values.ToArray, Node)
            Node.Tag = newDuctworkSection

            ' Recalculates right away so the treatment fields reflect the new section.
            RecalculateTreatment()
        Else
            MessageBox.Show(dlgCheckDuctWidthHeightLength.Text)
        End If
    End Sub

    ''' <summary>
    ''' Removes the focused section only after the user confirms; the recalculation then rebuilds
    ''' the duct list from the nodes that remain.
    ''' </summary>
    Private Sub btnDeleteDuct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDuct.Click
        If MessageBox.Show(dlgConfirmDuctSectionDelete.Text, "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            tlDuctworkSystem.Nodes.Remove(tlDuctworkSystem.FocusedNode)
            RecalculateTreatment()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' A circular attenuator has only a diameter, so the height input and the width and height
    ''' columns are hidden, and the Module column is relabelled to show the diameter.
    ''' </summary>
    Private Sub radCircular_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCircular.CheckedChanged
        If radCircular.Checked Then
            lblAttenuatorWidthOrDiameter.Text = "Diameter at Attenuator"
            txtAttenuatorHeight.Visible = False
            lblAttenuatorHeight.Visible = False
            lblAttenuatorHeightUnit.Visible = False
            colAttenuatorModule.Caption = "Diameter"
            colAttenuatorWidth.Visible = False
            colAttenuatorHeight.Visible = False
        Else
            lblAttenuatorWidthOrDiameter.Text = "Duct Width at Attenuator"
            txtAttenuatorHeight.Visible = True
            lblAttenuatorHeight.Visible = True
            lblAttenuatorHeightUnit.Visible = True
            colAttenuatorModule.Caption = "Module"
            colAttenuatorWidth.Visible = True
            colAttenuatorHeight.Visible = True
        End If

        ' Outside loading, changing the shape makes the listed attenuators stale, so the list and
        ' the active choice are cleared and Set Active is disabled; during a load they are left as
        ' restored.
        If loadingFan = False Then
            tlAttenuators.ClearNodes()
            myFan.SoundDesign.Attenuators.ActiveAttenuator = Nothing
            btnSetActiveAttenuator.Enabled = False
        End If
    End Sub

#Region "Sound Design - Attenuator Selection"

    ''' <summary>
    ''' Lists the attenuators that suit the current design. It recalculates first so the selection
    ''' works from the current inputs, and clears the active attenuator because the list is about to
    ''' be replaced.
    ''' </summary>
    Private Sub btnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelection.Click

        RecalculateTreatment()

        myFan.SoundDesign.Attenuators.ActiveAttenuator = Nothing
        btnSetActiveAttenuator.Enabled = False

        Dim dl As New DataLayer()
        ' The tree is emptied before DataLayer refills myFan.SoundDesign.Attenuators.Attenuators,
        ' which the loop below reads.
        tlAttenuators.Nodes.Clear()
        ' Each call opens its own SQLite connection from the connection string in the application
        ' settings.
        dl.SoundDesignAttenuatorSelection(myFan, New Mono.Data.Sqlite.SqliteConnection(Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.ConnectionString))

        Try
            ' Batching the appends keeps the tree from redrawing per node; the Finally block ends
            ' both batches even if building a node throws.
            tlAttenuators.BeginUpdate()
            tlAttenuators.BeginUnboundLoad()
            Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode
            Dim Values As New System.Collections.ArrayList

            For Each attenuatorItem As Attenuator In myFan.SoundDesign.Attenuators.Attenuators
                ' Resetting node to Nothing makes each attenuator a root node rather than a child
                ' of the one added before it.
                node = Nothing
                ' One ArrayList is reused for every row; ToArray hands AppendNode a new array, so
                ' clearing the list afterwards does not change nodes already added.
                Values.Clear()
                ' The order must match the tree's columns: module, type, length, width, height,
                ' velocity, pressure loss, then the eight band attenuations from 63 Hz up.
                Values.Add(attenuatorItem.ModuleStr)
                Values.Add(attenuatorItem.TypeStr)
                Values.Add(attenuatorItem.Length)
                Values.Add(attenuatorItem.Width)
                Values.Add(attenuatorItem.Height)
                Values.Add(attenuatorItem.Velocity)
                Values.Add(attenuatorItem.PressureLoss)
                Values.Add(attenuatorItem.Attenuation63Hz)
                Values.Add(attenuatorItem.Attenuation125Hz)
                Values.Add(attenuatorItem.Attenuation250Hz)
                Values.Add(attenuatorItem.Attenuation500Hz)
                Values.Add(attenuatorItem.Attenuation1000Hz)
                Values.Add(attenuatorItem.Attenuation2000Hz)
                Values.Add(attenuatorItem.Attenuation4000Hz)
                Values.Add(attenuatorItem.Attenuation8000Hz)
                node = tlAttenuators.AppendNode(Values.ToArray, node)
                ' Set Active and the bold styling both read the attenuator from this Tag.
                node.Tag = attenuatorItem
            Next
        Finally
            tlAttenuators.EndUpdate()
            tlAttenuators.EndUnboundLoad()
        End Try
        ' Set Active is enabled only when the selection returned at least one attenuator.
        btnSetActiveAttenuator.Enabled = tlAttenuators.Nodes.Count > 0
    End Sub

#End Region

    ''' <summary>
    ''' Copies every sound design input from the form into myFan.SoundDesign, rebuilds its duct list
    ''' from the tree, and, when all required values are present, runs the treatment calculation and
    ''' shows the results per band.
    ''' </summary>
    Private Sub RecalculateTreatment()

        With myFan.SoundDesign
            .OutletWidthMM = txtOutletWidth.Value
            .OutletHeightMM = txtOutletHeight.Value
            .RoomSizeWidthM = txtRoomSizeWidth.Value
            .RoomSizeHeightM = txtRoomSizeHeight.Value
            .RoomSizeLengthM = txtRoomSizeLength.Value
            .SoundReachingRoomPC = txtSoundReachingRoom.Value
            .ReverberationTimeS = txtReverberationTime.Value
            .SoundReachingOutletPC = txtSoundReachingOutlet.Value
            .DistanceToListenerM = txtDistanceToListener.Value
            .OutletType = CType(CType(ddlOutletType.EditValue, Integer), Constants.OutletType)
            .DuctWidthOrDiameterAtAttenuatorMM = txtAttenuatorWidthOrDiameter.Value
            .DuctHeightAtAttenuatorMM = txtAttenuatorHeight.Value
            .FanVolumeFlowM3S = txtVolume.Value
            .MaxPressurePa = txtPressure.Value
            ' The fan's sound power levels, by band index 0 to 7 for 63 Hz to 8 kHz.
            .FanSWLdB(0) = txtSWL63.Value
            .FanSWLdB(1) = txtSWL125.Value
            .FanSWLdB(2) = txtSWL250.Value
            .FanSWLdB(3) = txtSWL500.Value
            .FanSWLdB(4) = txtSWL1000.Value
            .FanSWLdB(5) = txtSWL2000.Value
            .FanSWLdB(6) = txtSWL4000.Value
            .FanSWLdB(7) = txtSWL8000.Value
            ' The required levels per band come from the noise criterion fields, in the same band
            ' order.
            .RequireddB(0) = txtNC63.Value
            .RequireddB(1) = txtNC125.Value
            .RequireddB(2) = txtNC250.Value
            .RequireddB(3) = txtNC500.Value
            .RequireddB(4) = txtNC1000.Value
            .RequireddB(5) = txtNC2000.Value
            .RequireddB(6) = txtNC4000.Value
            .RequireddB(7) = txtNC8000.Value
            .RequiredNoiseRatingCriteria = CStr(ddlNoiseRatingCriterion.EditValue)
            ' Any state other than rectangular is treated as circular.
            If radRectangular.Checked Then
                .TypeOfAttenuator = Constants.AttenuatorType.Rectangular
            Else
                .TypeOfAttenuator = Constants.AttenuatorType.Circular
            End If

            ' The list is cleared and refilled from the tree's root nodes, so it always follows
            ' the tree's order and content, including after deletes.
            .ClearDuctWorkSection()

            For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In tlDuctworkSystem.Nodes
                .AddDuctWorkSection(CType(n.Tag, DuctWorkSection))
            Next

            ' If there are no duct sections or any room or outlet value is zero, the result fields
            ' and selection button are disabled and the calculation is skipped. For example, a
            ' room height of 0 returns here, and the fields keep their earlier values.
            If .CountDuctWorkSection = 0 Or _
                .OutletHeightMM = 0 Or _
                .OutletWidthMM = 0 Or _
                .RoomSizeHeightM = 0 Or _
                .RoomSizeLengthM = 0 Or _
                .RoomSizeWidthM = 0 Or _
                .SoundReachingRoomPC = 0 Or _
                .SoundReachingOutletPC = 0 Or _
                .ReverberationTimeS = 0 Or _
                .DistanceToListenerM = 0 Then

                lblTreatmentRequired.Enabled = False
                txtReq63.Enabled = False
                txtReq125.Enabled = False
                txtReq250.Enabled = False
                txtReq500.Enabled = False
                txtReq1000.Enabled = False
                txtReq2000.Enabled = False
                txtReq4000.Enabled = False
                txtReq8000.Enabled = False
                btnSelection.Enabled = False

                Return
            Else

                lblTreatmentRequired.Enabled = True
                txtReq63.Enabled = True
                txtReq125.Enabled = True
                txtReq250.Enabled = True
                txtReq500.Enabled = True
                txtReq1000.Enabled = True
                txtReq2000.Enabled = True
                txtReq4000.Enabled = True
                txtReq8000.Enabled = True
                btnSelection.Enabled = True
            End If

        End With

        ' DataLayer fills myFan.SoundDesign.Calculations, which this method and the calculation
        ' sheet read afterwards.
        Dim dl As New DataLayer()
        dl.SoundDesignCalculateTreatment(myFan, New Mono.Data.Sqlite.SqliteConnection(Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.ConnectionString))
        ' An empty ErrorText means success; each band's treatment is then rounded to one decimal
        ' place, so 12.34 shows as 12.3.
        If myFan.SoundDesign.Calculations.ErrorText = "" Then
            txtReq63.Value = CDec(Math.Round(myFan.SoundDesign.Calculations.TreatmentRequired(0), 1))
            txtReq125.Value = CDec(Math.Round(myFan.SoundDesign.Calculations.TreatmentRequired(1), 1))
            txtReq250.Value = CDec(Math.Round(myFan.SoundDesign.Calculations.TreatmentRequired(2), 1))
            txtReq500.Value = CDec(Math.Round(myFan.SoundDesign.Calculations.TreatmentRequired(3), 1))
            txtReq1000.Value = CDec(Math.Round(myFan.SoundDesign.Calculations.TreatmentRequired(4), 1))
            txtReq2000.Value = CDec(Math.Round(myFan.SoundDesign.Calculations.TreatmentRequired(5), 1))
            txtReq4000.Value = CDec(Math.Round(myFan.SoundDesign.Calculations.TreatmentRequired(6), 1))
            txtReq8000.Value = CDec(Math.Round(myFan.SoundDesign.Calculations.TreatmentRequired(7), 1))
        Else
            ' On error the message is shown and the result fields keep their earlier values.
            MessageBox.Show("An Error has occured: " & myFan.SoundDesign.Calculations.ErrorText)
        End If

    End Sub

    ''' <summary>
    ''' Recalculates, then builds a table with one row per step of the calculation and eight band
    ''' columns, and shows it in the calculation dialog.
    ''' </summary>
    Private Sub btnSoundCalculation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoundCalculation.Click
        RecalculateTreatment()

        ' The column names f63 to f8000 match the correction table's field names; the captions are
        ' the labels the grid shows.
        Dim dt As New Data.DataTable("SoundDesignTreatment")
        With dt
            .Columns.Add("Description").Caption = "Octive band centre frequency (Hz)"
            .Columns.Add("f63").Caption = "63"
            .Columns.Add("f125").Caption = "125"
            .Columns.Add("f250").Caption = "250"
            .Columns.Add("f500").Caption = "500"
            .Columns.Add("f1000").Caption = "1k"
            .Columns.Add("f2000").Caption = "2k"
            .Columns.Add("f4000").Caption = "4k"
            .Columns.Add("f8000").Caption = "8k"
        End With
        With myFan.SoundDesign.Calculations
            ' The first row is the fan's sound power entering the duct system, taken from the
            ' inputs.
            dt.Rows.Add(New Object() {"SWL entering system",
                                       myFan.SoundDesign.FanSWLdB(0).ToString("f2"),
                                       myFan.SoundDesign.FanSWLdB(1).ToString("f2"),
                                       myFan.SoundDesign.FanSWLdB(2).ToString("f2"),
                                       myFan.SoundDesign.FanSWLdB(3).ToString("f2"),
                                       myFan.SoundDesign.FanSWLdB(4).ToString("f2"),
                                       myFan.SoundDesign.FanSWLdB(5).ToString("f2"),
                                       myFan.SoundDesign.FanSWLdB(6).ToString("f2"),
                                       myFan.SoundDesign.FanSWLdB(7).ToString("f2")})
            ' One row for each duct section, in list order; corrections are shown negated because
            ' they reduce the level, so a 1.5 dB correction appears as -1.5.
            For Each ductSection As DuctWorkSection In myFan.SoundDesign.DuctWorkSections
                Dim desc As String
                ' The length is part of the description only when one was given, matching the "-"
                ' shown in the duct tree.
                If ductSection.DuctLength > 0 Then
                    desc = ductSection.SubDuctTypeStr & " (" & ductSection.DuctWidth & "mm x " & ductSection.DuctHeight & "mm x " & ductSection.DuctLength & "mm)"
                Else
                    desc = ductSection.SubDuctTypeStr & " (" & ductSection.DuctWidth & "mm x " & ductSection.DuctHeight & "mm)"
                End If

                ' Formatting with "f2" and parsing back with CDbl rounds to two decimals, keeping
                ' a number that can be negated.
                dt.Rows.Add(New Object() {desc,
                                          -CDbl(ductSection.CorrectionsdB(0).ToString("f2")),
                                           -CDbl(ductSection.CorrectionsdB(1).ToString("f2")),
                                           -CDbl(ductSection.CorrectionsdB(2).ToString("f2")),
                                           -CDbl(ductSection.CorrectionsdB(3).ToString("f2")),
                                           -CDbl(ductSection.CorrectionsdB(4).ToString("f2")),
                                           -CDbl(ductSection.CorrectionsdB(5).ToString("f2")),
                                           -CDbl(ductSection.CorrectionsdB(6).ToString("f2")),
                                           -CDbl(ductSection.CorrectionsdB(7).ToString("f2"))})
            Next
            ' The outlet area is converted from mm to m² before being shown; for example, 600 mm x
            ' 400 mm gives 0.6 x 0.4 = 0.24 m².
            dt.Rows.Add(New Object() {"Outlet: " & myFan.SoundDesign.OutletWidthMM & "mm x " & myFan.SoundDesign.OutletHeightMM & "mm = " & (myFan.SoundDesign.OutletWidthMM / 1000 * (myFan.SoundDesign.OutletHeightMM / 1000)).ToString("f2") & "m²",
                                       .OutletCorrections(0).ToString("f2"),
                                       .OutletCorrections(1).ToString("f2"),
                                       .OutletCorrections(2).ToString("f2"),
                                       .OutletCorrections(3).ToString("f2"),
                                       .OutletCorrections(4).ToString("f2"),
                                       .OutletCorrections(5).ToString("f2"),
                                       .OutletCorrections(6).ToString("f2"),
                                       .OutletCorrections(7).ToString("f2")})
            ' The rows from here to the end show the per-band arrays that DataLayer left in
            ' Calculations, in order.
            dt.Rows.Add(New Object() {"SWL Leaving System", .SWLLeavingSystem(0).ToString("f2"),
                                       .SWLLeavingSystem(1).ToString("f2"),
                                       .SWLLeavingSystem(2).ToString("f2"),
                                       .SWLLeavingSystem(3).ToString("f2"),
                                       .SWLLeavingSystem(4).ToString("f2"),
                                       .SWLLeavingSystem(5).ToString("f2"),
                                       .SWLLeavingSystem(6).ToString("f2"),
                                       .SWLLeavingSystem(7).ToString("f2")})

            dt.Rows.Add(New Object() {String.Format("Percentage sound reaching room {0}%", myFan.SoundDesign.SoundReachingRoomPC),
                                      .SoundReachingRoom(0).ToString("f2"),
                                       .SoundReachingRoom(1).ToString("f2"),
                                       .SoundReachingRoom(2).ToString("f2"),
                                       .SoundReachingRoom(3).ToString("f2"),
                                       .SoundReachingRoom(4).ToString("f2"),
                                       .SoundReachingRoom(5).ToString("f2"),
                                       .SoundReachingRoom(6).ToString("f2"),
                                       .SoundReachingRoom(7).ToString("f2")})

            ' The label works out the room volume from the inputs, for example 5 x 3 x 10 = 150.00
            ' m³; the band values come from Calculations.RoomVolume.
            dt.Rows.Add(New Object() {String.Format("Room {0}x{1}x{2} = {3}m³", myFan.SoundDesign.RoomSizeWidthM, myFan.SoundDesign.RoomSizeHeightM, myFan.SoundDesign.RoomSizeLengthM, (myFan.SoundDesign.RoomSizeWidthM * myFan.SoundDesign.RoomSizeHeightM * myFan.SoundDesign.RoomSizeLengthM).ToString("f2")),
                                       .RoomVolume(0).ToString("f2"),
                                       .RoomVolume(1).ToString("f2"),
                                       .RoomVolume(2).ToString("f2"),
                                       .RoomVolume(3).ToString("f2"),
                                       .RoomVolume(4).ToString("f2"),
                                       .RoomVolume(5).ToString("f2"),
                                       .RoomVolume(6).ToString("f2"),
                                       .RoomVolume(7).ToString("f2")})


            ' Reverberation per band, labelled with the reverberation time entered on the form.
            dt.Rows.Add(New Object() {String.Format("Reverberation Time {0} secs", myFan.SoundDesign.ReverberationTimeS),
                                      .Reverberation(0).ToString("f2"),
                                       .Reverberation(1).ToString("f2"),
                                       .Reverberation(2).ToString("f2"),
                                       .Reverberation(3).ToString("f2"),
                                       .Reverberation(4).ToString("f2"),
                                       .Reverberation(5).ToString("f2"),
                                       .Reverberation(6).ToString("f2"),
                                       .Reverberation(7).ToString("f2")})

            ' The reverberant sound pressure level per band.
            dt.Rows.Add(New Object() {"Reverberant SPL", .SPLReverberant(0).ToString("f2"),
                                       .SPLReverberant(1).ToString("f2"),
                                       .SPLReverberant(2).ToString("f2"),
                                       .SPLReverberant(3).ToString("f2"),
                                       .SPLReverberant(4).ToString("f2"),
                                       .SPLReverberant(5).ToString("f2"),
                                       .SPLReverberant(6).ToString("f2"),
                                       .SPLReverberant(7).ToString("f2")})

            ' Labelled with the percentage of sound reaching the outlet entered on the form.
            dt.Rows.Add(New Object() {String.Format("Percentage sound reaching outlet {0}%", myFan.SoundDesign.SoundReachingOutletPC),
                                      .SoundReachingOutlet(0).ToString("f2"),
                                       .SoundReachingOutlet(1).ToString("f2"),
                                       .SoundReachingOutlet(2).ToString("f2"),
                                       .SoundReachingOutlet(3).ToString("f2"),
                                       .SoundReachingOutlet(4).ToString("f2"),
                                       .SoundReachingOutlet(5).ToString("f2"),
                                       .SoundReachingOutlet(6).ToString("f2"),
                                       .SoundReachingOutlet(7).ToString("f2")})

            ' The band values here come from Calculations.SoundDistance, labelled with the
            ' listener distance entered on the form.
            dt.Rows.Add(New Object() {String.Format("Distance to listener {0}m", myFan.SoundDesign.DistanceToListenerM),
                                      .SoundDistance(0).ToString("f2"),
                                       .SoundDistance(1).ToString("f2"),
                                       .SoundDistance(2).ToString("f2"),
                                       .SoundDistance(3).ToString("f2"),
                                       .SoundDistance(4).ToString("f2"),
                                       .SoundDistance(5).ToString("f2"),
                                       .SoundDistance(6).ToString("f2"),
                                       .SoundDistance(7).ToString("f2")})

            ' The label repeats the outlet area worked out for the outlet row; the values come
            ' from Calculations.OutletType.
            dt.Rows.Add(New Object() {String.Format("Outlet ({0}m²) in free space:", (myFan.SoundDesign.OutletWidthMM / 1000 * (myFan.SoundDesign.OutletHeightMM / 1000)).ToString("f2")),
                                      .OutletType(0).ToString("f2"),
                                       .OutletType(1).ToString("f2"),
                                       .OutletType(2).ToString("f2"),
                                       .OutletType(3).ToString("f2"),
                                       .OutletType(4).ToString("f2"),
                                       .OutletType(5).ToString("f2"),
                                       .OutletType(6).ToString("f2"),
                                       .OutletType(7).ToString("f2")})

            ' The direct sound pressure level per band.
            dt.Rows.Add(New Object() {"Direct SPL", .DirectSPL(0).ToString("f2"),
                                       .DirectSPL(1).ToString("f2"),
                                       .DirectSPL(2).ToString("f2"),
                                       .DirectSPL(3).ToString("f2"),
                                       .DirectSPL(4).ToString("f2"),
                                       .DirectSPL(5).ToString("f2"),
                                       .DirectSPL(6).ToString("f2"),
                                       .DirectSPL(7).ToString("f2")})
            ' The resultant sound pressure level per band.
            dt.Rows.Add(New Object() {"RESULTANT SPL", .ResultantSPL(0).ToString("f2"),
                                       .ResultantSPL(1).ToString("f2"),
                                       .ResultantSPL(2).ToString("f2"),
                                       .ResultantSPL(3).ToString("f2"),
                                       .ResultantSPL(4).ToString("f2"),
                                       .ResultantSPL(5).ToString("f2"),
                                       .ResultantSPL(6).ToString("f2"),
                                       .ResultantSPL(7).ToString("f2")})
            ' The required levels are shown as entered, labelled with the chosen noise rating
            ' criterion.
            dt.Rows.Add(New Object() {String.Format("Required noise levels {0}", myFan.SoundDesign.RequiredNoiseRatingCriteria),
                                      myFan.SoundDesign.RequireddB(0).ToString("f2"),
                                       myFan.SoundDesign.RequireddB(1).ToString("f2"),
                                       myFan.SoundDesign.RequireddB(2).ToString("f2"),
                                       myFan.SoundDesign.RequireddB(3).ToString("f2"),
                                       myFan.SoundDesign.RequireddB(4).ToString("f2"),
                                       myFan.SoundDesign.RequireddB(5).ToString("f2"),
                                       myFan.SoundDesign.RequireddB(6).ToString("f2"),
                                       myFan.SoundDesign.RequireddB(7).ToString("f2")})

            ' The same treatment values shown in the txtReq fields, here to two decimals instead
            ' of one.
            dt.Rows.Add(New Object() {"Additional treatment required", .TreatmentRequired(0).ToString("f2"),
                                       .TreatmentRequired(1).ToString("f2"),
                                       .TreatmentRequired(2).ToString("f2"),
                                       .TreatmentRequired(3).ToString("f2"),
                                       .TreatmentRequired(4).ToString("f2"),
                                       .TreatmentRequired(5).ToString("f2"),
                                       .TreatmentRequired(6).ToString("f2"),
                                       .TreatmentRequired(7).ToString("f2")})


            ' DataTable captions do not carry over to the grid headers, so the headers are set
            ' again from the column names.
            ' Mono's grid cannot size columns made over rows already bound; AutoResizeColumns sizes them below.
            frmCalculationForm.grdCalculation.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            ' Binding creates the grid columns from the table's column names, which is why the
            ' header texts below can be looked up by those names.
            frmCalculationForm.grdCalculation.DataSource = dt
            frmCalculationForm.grdCalculation.Columns("Description").HeaderText = "Octive band centre frequency (Hz)"
            frmCalculationForm.grdCalculation.Columns("f63").HeaderText = "63"
            frmCalculationForm.grdCalculation.Columns("f125").HeaderText = "125"
            frmCalculationForm.grdCalculation.Columns("f250").HeaderText = "250"
            frmCalculationForm.grdCalculation.Columns("f500").HeaderText = "500"
            frmCalculationForm.grdCalculation.Columns("f1000").HeaderText = "1k"
            frmCalculationForm.grdCalculation.Columns("f2000").HeaderText = "2k"
            frmCalculationForm.grdCalculation.Columns("f4000").HeaderText = "4k"
            frmCalculationForm.grdCalculation.Columns("f8000").HeaderText = "8k"
        End With

        ' Column widths are set once after binding and header changes, so they fit the final
        ' contents.
        frmCalculationForm.grdCalculation.AutoResizeColumns()
        ' The PDF button opens the report preview for myFan; the handler is joined once, however often the sheet is shown.
        RemoveHandler frmCalculationForm.btnPDF.Click, AddressOf frmCalculationForm_btnPDF_Click
        AddHandler frmCalculationForm.btnPDF.Click, AddressOf frmCalculationForm_btnPDF_Click

        ' The dialog is modal; this handler does not return until the user closes the sheet.
        frmCalculationForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Recalculates as room and outlet values are typed, on each key release or outlet type change,
    ''' except while a fan is loading. The attenuator size, fan sound power and noise criterion
    ''' fields are not wired here; their values are read at the next recalculation.
    ''' </summary>
    Private Sub RoomAndOutletInput_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSoundReachingRoom.KeyUp, txtSoundReachingOutlet.KeyUp, txtRoomSizeWidth.KeyUp, txtRoomSizeLength.KeyUp, txtRoomSizeHeight.KeyUp, txtReverberationTime.KeyUp, txtOutletWidth.KeyUp, txtOutletHeight.KeyUp, txtDistanceToListener.KeyUp, ddlOutletType.EditValueChanged
        If loadingFan = False Then
            RecalculateTreatment()
        End If
    End Sub

    ''' <summary>
    ''' Builds a new report from myFan each time, so the preview reflects the sound design as it
    ''' stands when the button is clicked.
    ''' </summary>
    Private Sub frmCalculationForm_btnPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rptSoundDesign As New rptSoundDesign(myFan)
        rptSoundDesign.CreateDocument()
        rptSoundDesign.ShowPreviewDialog()
    End Sub

    Private Sub btnSetActiveAttenuator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetActiveAttenuator.Click
        ' Takes the attenuator from the focused node's Tag; the refresh redraws the tree so
        ' NodeCellStyle can bold the new choice.
        myFan.SoundDesign.Attenuators.ActiveAttenuator = tlAttenuators.FocusedNode.Tag
        tlAttenuators.Refresh()
    End Sub

    ''' <summary>
    ''' Runs for each cell as it is drawn. A row is bold when its attenuator matches the active one
    ''' on diameter, description and length, so any row equal on all three is bold; with no active
    ''' attenuator every row is regular.
    ''' </summary>
    Private Sub tlAttenuators_NodeCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlAttenuators.NodeCellStyle
        If myFan.SoundDesign.Attenuators.ActiveAttenuator IsNot Nothing Then
            Dim at As Attenuator = e.Node.Tag
            If at.Diameter = myFan.SoundDesign.Attenuators.ActiveAttenuator.Diameter And at.Description = myFan.SoundDesign.Attenuators.ActiveAttenuator.Description And _
                    at.Length = myFan.SoundDesign.Attenuators.ActiveAttenuator.Length Then
                ' A new font is built from the cell's current family and size, so only the weight
                ' changes.
                e.Appearance.Font = New Font(e.Appearance.Font.FontFamily, e.Appearance.Font.Size, FontStyle.Bold)
            Else
                e.Appearance.Font = New Font(e.Appearance.Font.FontFamily, e.Appearance.Font.Size, FontStyle.Regular)
            End If
        Else
            e.Appearance.Font = New Font(e.Appearance.Font.FontFamily, e.Appearance.Font.Size, FontStyle.Regular)
        End If
    End Sub

#End Region

End Class
