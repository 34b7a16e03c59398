' Handles the results side of the centrifugal fan selection form: a fan selection component raises
' one event per accepted fan, one per rejected fan and one when the run completes. Accepted fans
' become rows in the trResults tree, and rejected fans are gathered into ResultInformation. At
' completion that list is attached to SelectionInformation and recorded through Metrics. The input
' controls (volume, units, drive, construction, arrangement, class and style) all route to
' ClearResultGrid, so results never stay on screen after an input they depend on changes.
' Construction and drive changes also rebuild the fan style radio list from the tClasses table.
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class frmFanCentrifugalSelect
    Inherits System.Windows.Forms.Form

    Public Sub OnFanSelectionComplete(ByVal ResultCount As Integer) Handles RALVOTRO.OnFanSelectionComplete
        ' Runs on every completion, including an empty run, so column widths and the sort state
        ' are reset before the zero-result check.
        trResults.BestFitColumns()
        trResults.ClearSorting()
        SelectionInformation.ResultInfo = ResultInformation
        ' The metrics record is written before the zero-result exit, so a run that finds nothing
        ' is still recorded, with its rejected fans.
        Metrics.Record(Metrics.ElementType.Selection, Helpers.SerializeToString(SelectionInformation))

        If ResultCount = 0 Then
            XtraMessageBox.Show(NoResultsFound.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Sorting by size is applied only when rows exist; ClearSorting above leaves an empty grid
        ' unsorted.
        trResults.Columns("colSize").SortOrder = SortOrder.Ascending

        'Clear selection - not sure why I have to do this but without it the first row of the sheet is selected
        'and that is bad - slows system
        trResults.Selection.Clear()
        trResults.FocusedNode = Nothing
        ' Clearing focus first and then moving to the first node focuses the top row of the sorted
        ' list.
        trResults.FocusedNode = trResults.MoveFirst()

    End Sub

    Private Sub OnFanSelected(ByVal Fan As ObnoNia.RALVOTROFan, ByRef Cancel As Boolean) Handles RALVOTRO.OnFanSelected
        ' One row per fan, its values in the order of trResults.Columns (in the units of the
        ' selection). The Tag carries the fan to the technical screen and the project.
        Dim Motor As Motor = Fan.Motors.ActiveMotor
        ' The array order must match the column order of trResults; adding or moving a column
        ' means changing this array in step.
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = trResults.AppendNode(New Object() {Fan.Description, Fan.FanGroupId, Fan.Diameter, Fan.FanStyle, Fan.FanClass, _
            Math.Round(Fan.SelectionVelocity, 1), Math.Round(Fan.SelectionPower, 2), Math.Round(Fan.SelectionTotalEfficiency, 1), Math.Round(Fan.SelectionStaticEfficiency, 1), _
            Math.Round(Fan.SelectiondB), Math.Round(Fan.SelectionSpeed), Motor.FrameSize, Motor.RatedPower, Math.Round(Fan.SelectionSpecificFanPower, 2), _
            Math.Round(Fan.SelectionWideOpenVolume), Motor.Hertz, Motor.Poles, Fan.ErPCompliance.FMEGRatingString}, Nothing)
        ' NodeCellStyle, GridToTechnical and the ErP debug menu all read this Tag back as an
        ' RALVOTROFan.
        Node.Tag = Fan

        ' The footer and its label show while a listed fan is outside the recommended range.
        If Not Fan.RecommendedOperatingRange Then
            trResults.OptionsView.ShowSummaryFooter = True
            lblOutsideOperatingRange.Visible = True
        End If
    End Sub

    Private Sub OnFanUnSelected(ByVal Fan As ObnoNia.RALVOTROFan, ByRef Cancel As Boolean) Handles RALVOTRO.OnFanUnSelected
        ' Each rejected fan adds one entry with its rejection result and text;
        ' OnFanSelectionComplete attaches the whole list to SelectionInformation.
        ResultInformation.Add(New SelectionInformation.ResultInformation With {.SKU = Fan.SKU, .FanGroup = Fan.FanGroupId, _
        .ActualVolume = Fan.SelectionVolume, .ActualPressure = Fan.SelectionPressure, .ActualPower = Fan.SelectionPower, _
        .RejectionResult = Fan.RejectionResult, .RejectionText = Fan.RejectionText, .SelectionResult = Fan.SelectionResult})

        ' With the debug setting on, the debug form is opened on the first rejection, and every
        ' rejected fan appends one line giving its rejection text.
        If My.Settings.ShowDebug = True Then
            If Not frmDebug.Visible Then
                frmDebug.Show()
            End If
            frmDebug.lstDebug.Items.Add(Fan.Description & _
                                        " : " & "Rejection Reason = " & Fan.RejectionText)
        End If
    End Sub

    Private Sub trResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trResults.DoubleClick
        GridToTechnical()
    End Sub

    Private Sub btnSelectDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDefault.Click
        ' Delegates to btnSelect so both buttons run the same selection code.
        btnSelect.PerformClick()
    End Sub

    ''' <summary>
    ''' Any change to these inputs invalidates the shown results, because they were computed from
    ''' the old values.
    ''' </summary>
    Private Sub ClearResultGrid() Handles cmbVolumeUnit.EditValueChanged, cmbMotorBrand.EditValueChanged, _
        cmbHz.EditValueChanged, radLight.CheckedChanged, radExtra.CheckedChanged, radMedium.CheckedChanged, _
        radHeavy.CheckedChanged, cmbPressureUnit.EditValueChanged, txtVolume.EditValueChanged, _
        radClassIII.CheckedChanged, radClassII.CheckedChanged, radClassI.CheckedChanged, _
        radPressureType.SelectedIndexChanged, radOutlet.SelectedIndexChanged, radPropergationType.SelectedIndexChanged

        ' The out-of-range footer and label are reset together, so a new run starts with them
        ' hidden until OnFanSelected finds an out-of-range fan.
        If trResults.Nodes.Count > 0 Then trResults.Nodes.Clear()

        If trResults.OptionsView.ShowSummaryFooter = True Then
            trResults.OptionsView.ShowSummaryFooter = False
            lblOutsideOperatingRange.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' This also handles txtVolume.EditValueChanged and cmbVolumeUnit.EditValueChanged, alongside
    ''' ClearResultGrid: the volume is read in the unit shown.
    ''' </summary>
    Private Sub CalculateAdvisedVelocity() Handles txtVolume.EditValueChanged, cmbVolumeUnit.EditValueChanged
        Dim metricVolume As Double = 0
        Dim strVolume As String = txtVolume.Text
        Dim AdvisedVelocity As Double
        Dim VelocityPressure As Double
        Dim Vol As Double = 0
        ' The parse only guards the conversion; a blank or non-numeric volume leaves metricVolume
        ' at 0, giving 6.0 m/s and 21.6 Pa.
        If Double.TryParse(strVolume, Vol) = True Then
            metricVolume = Conversion.ChangeVolumeUnit(txtVolume.Text, cmbVolumeUnit.EditValue, Constants.VolumeUnit.M3S, Constants.VolumeType.Free, Constants.VolumeType.Free, Nothing)
        End If

        ' Piecewise linear curve: each later If overrides the earlier ones, so the last threshold
        ' passed picks the segment. Segments join at 0.8→6.0, 1.4→7.0, 2.1→7.8, 3.1→8.4, 4.5→9.2,
        ' 6.5→10.0, 10→11.2 and 23→13.4.
        AdvisedVelocity = 6.0

        If metricVolume > 0.8 Then
            AdvisedVelocity = 6.0 + (metricVolume - 0.8) * 1.6666666666666667
        End If
        If metricVolume > 1.4 Then
            AdvisedVelocity = 7.0 + (metricVolume - 1.4) * 1.142857142857143
        End If
        ' Example: 3.0 m³/s falls in this segment: 7.8 + 0.9 × 0.6 = 8.34 m/s, and the velocity
        ' pressure is 0.6 × 8.34² ≈ 41.73 Pa.
        If metricVolume > 2.1 Then
            AdvisedVelocity = 7.8 + (metricVolume - 2.1) * 0.6
        End If
        If metricVolume > 3.1 Then
            AdvisedVelocity = 8.4 + (metricVolume - 3.1) * 0.5714285714285715
        End If
        If metricVolume > 4.5 Then
            AdvisedVelocity = 9.2 + (metricVolume - 4.5) * 0.4
        End If
        If metricVolume > 6.5 Then
            AdvisedVelocity = 10.0 + (metricVolume - 6.5) * 0.34285714285714286
        End If
        If metricVolume > 10.0 Then
            AdvisedVelocity = 11.2 + (metricVolume - 10.0) * 0.16923076923076924
        End If
        If metricVolume > 23.0 Then
            AdvisedVelocity = 13.4 + (metricVolume - 23.0) * 0.1111111111111111
        End If
        If metricVolume > 50.0 Then
            AdvisedVelocity = 16.0
        End If

        ' The segment above 23 m³/s passes 16 m/s at about 46.4 m³/s, so this cap holds the
        ' velocity at 16 m/s from there on.
        If AdvisedVelocity > 16.0 Then AdvisedVelocity = 16.0
        VelocityPressure = 0.6 * (AdvisedVelocity * AdvisedVelocity)

        lblVelocityValue.Text = Math.Round(AdvisedVelocity, 2) & " m/s"
        lblVelocityPressureValue.Text = Math.Round(VelocityPressure, 2) & " Pa"

    End Sub

    Private Sub SelectFanStyles()
        Using trConfig As New dbRALVOTRO.tClassesDataTable
            Dim placeholders As String
            Dim strSQL As String

            ' With no fan groups the query is not run and grpFanStyles keeps whatever checkboxes
            ' it already had.
            If FanGroups Is Nothing Then Exit Sub
            If FanGroups.Count = 0 Then Exit Sub

            placeholders = ""

            'Build up a list of parameter placeholders for the additional groups
            For i As Integer = 0 To FanGroups.Count - 1
                ' For three groups the result is "?,?,?".
                placeholders = placeholders & "?"
                If i <> FanGroups.Count - 1 Then
                    placeholders = placeholders & ","
                End If
            Next

            ' SQLite binds the ? placeholders by position, not by name. The parameters must be
            ' added in this order: drive, construction, then one per fan group, matching the
            ' placeholders built above.
            strSQL = String.Format("SELECT DISTINCT fFanStyle, fOrder FROM tClasses WHERE (COMPILE = True) AND (fDrive = ?) AND (nConstruction = ?) AND (fFanGroupId IN ({0})) ORDER BY fOrder, fFanStyle", placeholders)
            Dim trAdapter As New Mono.Data.Sqlite.SqliteDataAdapter(strSQL, Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.ConnectionString)
            ' Any drive other than direct (belt or none) is queried as "BELT".
            trAdapter.SelectCommand.Parameters.AddWithValue("@Drive", IIf(radDirect.Checked, "DIRECT", "BELT"))
            ' Appending "" turns a Nothing value into an empty string, so a parameter value is
            ' always bound.
            trAdapter.SelectCommand.Parameters.AddWithValue("@Construction", Construction & "")
            For i As Integer = 0 To FanGroups.Count - 1
                trAdapter.SelectCommand.Parameters.AddWithValue("@FanGroup" & i, FanGroups.Item(i) & "")
            Next
            trAdapter.Fill(trConfig)

            ' The old style checkboxes are removed before rows are added; rows come back ordered
            ' by fOrder, so the first row is the lowest order.
            grpFanStyles.Controls.Clear()
            Dim yOffset As Integer = 0

            For i As Integer = 0 To trConfig.Rows.Count - 1
                Dim chkCheck As New CheckEdit
                chkCheck.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
                ' All style checkboxes share one radio group index, so checking one unchecks the
                ' others.
                chkCheck.Properties.RadioGroupIndex = 3
                chkCheck.Text = trConfig(i).fFanStyle
                ' Boxes stack 25 pixels apart, starting 28 pixels down: 28, 53, 78 and so on.
                chkCheck.Location = New System.Drawing.Point(6, 28 + yOffset)
                AddHandler chkCheck.CheckedChanged, AddressOf radStyle_CheckChanged
                grpFanStyles.Controls.Add(chkCheck)

                If i = 0 Then
                    ' The handler is attached before this, so checking the first style sets
                    ' MinStyle and clears the results, as a user click would.
                    chkCheck.Checked = True
                End If

                yOffset = yOffset + 25
            Next

        End Using
    End Sub

    Private Sub radStyle_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim s As CheckEdit = CType(sender, CheckEdit)
        ' The style being cleared fires too; only the one checked is the minimum style.
        If s.Checked Then MinStyle = s.Text
        ' Runs for both the box being cleared and the box being checked, so the grid is cleared on
        ' each style change.
        ClearResultGrid()
    End Sub

    Private Sub btnSingleScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSingleScroll.CheckedChanged, btnTwinFrame.CheckedChanged, btnTwinScroll.CheckedChanged, btnSingleFrame.CheckedChanged, btnSingleSupport.CheckedChanged, btnSmokespill.CheckedChanged, btnTriFrame.CheckedChanged
        Dim selButton As CheckButton
        selButton = sender

        ' A button without a Tag counts as SingleFrame. The styles are rebuilt first, because the
        ' tClasses query filters on Construction.
        Construction = If(selButton.Tag Is Nothing, "SingleFrame", selButton.Tag)
        SelectFanStyles()
        ClearResultGrid()
    End Sub

    Private Sub btnAddToProject_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAddToProject.ItemClick
        GridToProject()
    End Sub

    Private Sub SelectArrangement(ByVal position As String)
        ' Each direction sets the bare-shaft, Z and W images, and enables Z and/or W. CW90 and
        ' CCW270 allow only Z, CW270, CCW90 and CCW180 allow only W, CW180 allows neither, and
        ' both 360 cases allow both. A position string matching no case changes nothing.
        Select Case position
            Case "CW90"
                btnBareShaft.Image = My.Resources.Bare_Shaft_CW_90
                btnPositionZ.Image = My.Resources.ico_cw_Z_90
                btnPositionW.Image = My.Resources.ico_cw_W_90
                btnPositionZ.Enabled = True
                btnPositionW.Enabled = False
                ' Checking the bare-shaft button raises btnPositionW_CheckedChanged, which clears
                ' the results.
                btnBareShaft.Checked = True
            Case "CW180"
                btnBareShaft.Image = My.Resources.Bare_Shaft_CW_180
                btnPositionZ.Image = My.Resources.ico_cw_Z_180
                btnPositionW.Image = My.Resources.ico_cw_W_180
                btnPositionZ.Enabled = False
                btnPositionW.Enabled = False
                btnBareShaft.Checked = True
            Case "CW270"
                btnBareShaft.Image = My.Resources.Bare_Shaft_CW_270
                btnPositionZ.Image = My.Resources.ico_cw_Z_270
                btnPositionW.Image = My.Resources.ico_cw_W_270
                btnPositionZ.Enabled = False
                btnPositionW.Enabled = True
                btnBareShaft.Checked = True
            Case "CW360"
                btnBareShaft.Image = My.Resources.Bare_Shaft_CW_360
                btnPositionZ.Image = My.Resources.ico_cw_Z_360
                btnPositionW.Image = My.Resources.ico_cw_W_360
                btnPositionZ.Enabled = True
                btnPositionW.Enabled = True
                btnBareShaft.Checked = True
            Case "CCW90"
                btnBareShaft.Image = My.Resources.Bare_Shaft_CCW_90
                btnPositionZ.Image = My.Resources.ico_ccw_Z_90
                btnPositionW.Image = My.Resources.ico_ccw_W_90
                btnPositionZ.Enabled = False
                btnPositionW.Enabled = True
                btnBareShaft.Checked = True
            Case "CCW180"
                btnBareShaft.Image = My.Resources.Bare_Shaft_CCW_180
                btnPositionZ.Image = My.Resources.ico_ccw_Z_180
                btnPositionW.Image = My.Resources.ico_ccw_W_180
                btnPositionZ.Enabled = False
                btnPositionW.Enabled = True
                btnBareShaft.Checked = True
            Case "CCW270"
                btnBareShaft.Image = My.Resources.Bare_Shaft_CCW_270
                btnPositionZ.Image = My.Resources.ico_ccw_Z_270
                btnPositionW.Image = My.Resources.ico_ccw_W_270
                btnPositionZ.Enabled = True
                btnPositionW.Enabled = False
                btnBareShaft.Checked = True
            Case "CCW360"
                btnBareShaft.Image = My.Resources.Bare_Shaft_CCW_360
                btnPositionZ.Image = My.Resources.ico_ccw_Z_360
                btnPositionW.Image = My.Resources.ico_ccw_W_360
                btnPositionZ.Enabled = True
                btnPositionW.Enabled = True
                btnBareShaft.Checked = True
        End Select
    End Sub

    Private Sub btnCW90_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
      btnCW90.CheckedChanged, _
      btnCW180.CheckedChanged, _
      btnCW270.CheckedChanged, _
      btnCW360.CheckedChanged, _
      btnCCW90.CheckedChanged, _
      btnCCW180.CheckedChanged, _
      btnCCW270.CheckedChanged, _
      btnCCW360.CheckedChanged
        ' Fires on unchecking as well as checking, and the late-bound Tag must hold one of the
        ' position strings that SelectArrangement accepts.
        SelectArrangement(sender.tag)
        ClearResultGrid()
    End Sub

    Private Sub btnPositionW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPositionZ.CheckedChanged, btnPositionW.CheckedChanged, btnBareShaft.CheckedChanged
        ClearResultGrid()
    End Sub

    Private Sub ClearResultGrid(ByVal sender As Object, ByVal e As EventArgs)
        ClearResultGrid()
    End Sub

    Private Sub chkOutlet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutletRound.CheckedChanged
        ' A round outlet takes only a diameter and a rectangular one only length and width. Focus
        ' goes to the first field that is enabled.
        If chkOutletRound.Checked Then
            txtOutletDiameter.Enabled = True
            txtOutletLength.Enabled = False
            txtOutletWidth.Enabled = False
            txtOutletDiameter.Focus()
        Else
            txtOutletDiameter.Enabled = False
            txtOutletLength.Enabled = True
            txtOutletWidth.Enabled = True
            txtOutletLength.Focus()
        End If
    End Sub

    Private Sub trResults_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles trResults.NodeCellStyle

        ' Every result node's Tag must hold an RALVOTROFan. Rows outside the recommended operating
        ' range are drawn in red.
        Dim SelectedItem As ObnoNia.RALVOTROFan = e.Node.Tag
        If Not SelectedItem.RecommendedOperatingRange Then
            e.Appearance.ForeColor = Color.Red
        End If
    End Sub

    Private Sub ChangeDrive(sender As Object, e As System.EventArgs) Handles radDirect.CheckedChanged, radBelt.CheckedChanged, radNone.CheckedChanged
        ' Bearing load and arrangement are disabled only for direct drive; belt and none keep them
        ' enabled.
        If radDirect.Checked Then
            grpBearingLoad.Enabled = False
            grpArrangement.Enabled = False
        Else
            grpBearingLoad.Enabled = True
            grpArrangement.Enabled = True
        End If

        ' The style list is rebuilt because the tClasses query filters on the drive.
        SelectFanStyles()
        ClearResultGrid()
    End Sub

    Private Sub tblDesign_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles tblDesign.Paint
    End Sub

    Private Sub ShowErPDebugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowErPDebugToolStripMenuItem.Click
        ' Does nothing when no result row is focused.
        If Me.trResults.FocusedNode Is Nothing Then
            Exit Sub
        End If

        Dim FocusedFan As RALVOTROFan = Me.trResults.FocusedNode.Tag

        Try
            MessageBox.Show(DataLayer.ShowErPDebug(FocusedFan))
        Finally
            ' The cursor is reset even if ShowErPDebug throws; the exception still propagates to
            ' the caller.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
