Imports System.Reflection
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

''' <summary>
''' Fan selection (J3, J4 from the list, and the axial screen) from the product groups, and the fan
''' type selection by specific speed (J2) behind the licence's AllowFanTypeSelection.
''' </summary>
Public Class SelectionTests
    Implements IDisposable

    ''' <summary>The tests of the program share its screens: each leaves the centrifugal screen's inputs as saved.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each screen As frmFanCentrifugalSelect In Application.OpenForms.OfType(Of frmFanCentrifugalSelect)().ToList()
            screen.ResetInputs()
        Next
    End Sub

    ''' <summary>Clicks the product group button of the start screen and returns the screen it opens.</summary>
    Private Shared Function OpenGroup(ByVal Group As String) As Form
        Program.Start()
        Dim products As Form = Program.Forms.frmFanSizingProducts
        clsGlobal.SwitchForm(products)
        Dim button As Control = Program.Forms.frmFanSizingProducts.pnlFanGroups.Controls.Cast(Of Control)().SelectMany(Function(row) row.Controls.Cast(Of Control)()).Single(Function(b) b.Text = Group)
        Program.Click(button)
        Dim screen As Form = If(button.Tag.ToString().Contains(";AXIAL;"), CType(Program.Forms.frmFanAxialSelect, Form), Program.Forms.frmFanCentrifugalSelect)
        Program.Pump(Function() screen.Visible)
        Return screen
    End Function

    ''' <summary>The listed rows: column caption to value, the fan in the Tag.</summary>
    Private Shared Function Rows(ByVal Tree As DevExpress.XtraTreeList.TreeList) As List(Of RALVOTROFan)
        Return Tree.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)().Select(Function(n) DirectCast(n.Tag, RALVOTROFan)).ToList()
    End Function

    Private Shared Function Value(ByVal Tree As DevExpress.XtraTreeList.TreeList, ByVal Row As Integer, ByVal Column As String) As Object
        Return Tree.Nodes(Row).GetValue(Tree.Columns(Column))
    End Function

    ''' <summary>Presses Enter in an editor, as the user does to select.</summary>
    Private Shared Sub PressEnter(ByVal Editor As Control)
        Editor.Focus()
        GetType(Control).GetMethod("ProcessDialogKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Editor, New Object() {Keys.Enter})
    End Sub

    <Fact>
    Public Sub CentrifugalSelectionListsTheFansForADuty()
        Dim screen As frmFanCentrifugalSelect = DirectCast(OpenGroup("BDB"), frmFanCentrifugalSelect)
        ' 9000 m³/h = 2.5 m³/s at 700 Pa static.
        screen.cmbVolumeUnit.EditValue = CShort(Drabetec.Cheetah2.Constants.VolumeUnit.vuM3H)
        screen.cmbPressureUnit.EditValue = CShort(Drabetec.Cheetah2.Constants.PressureUnit.puPa)
        screen.radPressureType.SelectedIndex = 0
        screen.txtVolume.Text = "9000"
        screen.txtPressure.Text = "700"
        Dim modals As New Program.Modals
        modals.Run(Sub() screen.btnSelect.PerformClick())
        Assert.Empty(modals.Messages)

        Dim fans As List(Of RALVOTROFan) = Rows(screen.trResults)
        Assert.NotEmpty(fans)
        For i As Integer = 0 To fans.Count - 1
            Dim fan As RALVOTROFan = fans(i)
            Assert.Equal("BDB", fan.FanGroupId)
            Assert.Equal(9000, fan.SelectionVolume, 0)
            Assert.Equal(fan.Description, Value(screen.trResults, i, "colModel"))
            Assert.Equal(fan.Diameter, CDbl(Value(screen.trResults, i, "colSize")))
            Assert.Equal(Math.Round(fan.SelectionSpeed), CDbl(Value(screen.trResults, i, "colSpeed")))
            Assert.Equal(fan.Motors.ActiveMotor.RatedPower, CDbl(Value(screen.trResults, i, "colRating")))
        Next
        ' BDB 630 in style S1 meets the duty at about 1112 rpm on a 4 kW 4-pole 50 Hz motor.
        Dim row As Integer = fans.FindIndex(Function(f) f.SKU = "BDB630" And f.FanStyle = "S1")
        Assert.Equal({"BDB 630", "BDB", "630", "S1", "I", "1112", "4", "4", "50"}, {"colModel", "colType", "colSize", "colStyle", "colClass", "colSpeed", "colRating", "colPoles", "colHz"}.Select(Function(c) Convert.ToString(Value(screen.trResults, row, c))))
        ' Shown by size, the first row focused.
        Assert.Equal(fans.Select(Function(f) f.Diameter).OrderBy(Function(d) d), fans.Select(Function(f) f.Diameter))
        Assert.Same(screen.trResults.Nodes(0), screen.trResults.FocusedNode)
        Assert.Equal("Power (kW)", screen.trResults.Columns("colPower").Caption)

        ' A changed duty empties the list; Enter in the duty selects again.
        screen.txtVolume.Text = ""
        Assert.Equal(0, screen.trResults.Nodes.Count)
        screen.txtVolume.Text = "9000"
        modals.Run(Sub() PressEnter(screen.txtPressure))
        Assert.Equal(fans.Select(Function(f) f.SKU & f.FanStyle), Rows(screen.trResults).Select(Function(f) f.SKU & f.FanStyle))
    End Sub

    <Fact>
    Public Sub CentrifugalDutyNoFanMeetsGivesTheNoResultsMessageAndTheRejectedFansInDebug()
        Dim screen As frmFanCentrifugalSelect = DirectCast(OpenGroup("BDB"), frmFanCentrifugalSelect)
        Dim modals As New Program.Modals
        modals.Run(Sub() screen.SetDuty(50, 3000, Drabetec.Cheetah2.Constants.VolumeUnit.vuM3S, Drabetec.Cheetah2.Constants.PressureUnit.puPa, Drabetec.Cheetah2.Constants.PressureType.Static))
        Assert.Equal({"Unable to find a solution to your requested criteria."}, modals.Messages)
        Assert.Equal(0, screen.trResults.Nodes.Count)
        Assert.False(Program.Forms.frmDebug.Visible)

        ' With ShowDebug on, the debug window lists each rejected fan (4 sizes × 3 styles).
        Program.Settings.ShowDebug = True
        Try
            modals.Run(Sub() screen.btnSelect.PerformClick())
            Dim debug As frmDebug = Program.Forms.frmDebug
            Assert.True(debug.Visible)
            Assert.Equal(12, debug.lstDebug.Items.Count)
            Assert.Equal("BDB 400 : Rejection Reason = 900 - No Curve Interceptions found []", debug.lstDebug.Items(0))
        Finally
            Program.Settings.ShowDebug = False
            Program.Forms.frmDebug.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CentrifugalProductAndDesignChoicesNarrowTheList()
        Dim screen As frmFanCentrifugalSelect = DirectCast(OpenGroup("BDB"), frmFanCentrifugalSelect)
        Dim modals As New Program.Modals
        modals.Run(Sub() screen.SetDuty(2.5, 700, Drabetec.Cheetah2.Constants.VolumeUnit.vuM3S, Drabetec.Cheetah2.Constants.PressureUnit.puPa, Drabetec.Cheetah2.Constants.PressureType.Static))
        Dim selectFans As Func(Of List(Of RALVOTROFan)) = Function()
                                                             modals.Run(Sub() screen.btnSelect.PerformClick())
                                                             Return Rows(screen.trResults)
                                                         End Function
        ' Single frame, from style S1: BDB 500 (S2, S3: too fast for S1), 630 and 800 in S1-S3.
        Assert.Equal(8, selectFans().Count)

        ' Minimum style S3 leaves the S3 fans.
        Dim styles As List(Of DevExpress.XtraEditors.CheckEdit) = screen.grpFanStyles.Controls.Cast(Of DevExpress.XtraEditors.CheckEdit)().ToList()
        Assert.Equal({"S1", "S2", "S3"}, styles.Select(Function(c) c.Text))
        styles(2).Checked = True
        Assert.Equal(0, screen.trResults.Nodes.Count)
        Assert.Equal({"S3", "S3", "S3"}, selectFans().Select(Function(f) f.FanStyle))

        ' Twin scroll has no standard S3: from S1, only S1 and S2 fans.
        screen.btnTwinScroll.Checked = True
        Dim twin As List(Of RALVOTROFan) = selectFans()
        Assert.NotEmpty(twin)
        Assert.All(twin, Sub(f) Assert.Contains(f.FanStyle, {"S1", "S2"}))

        ' The FDA product instead of BDB: only FDA fans.
        Dim products As List(Of DevExpress.XtraEditors.CheckEdit) = screen.scrollProducts.Controls.Cast(Of DevExpress.XtraEditors.CheckEdit)().ToList()
        Assert.Equal({"BDB", "FDA"}, products.Select(Function(c) c.Text))
        products(1).Checked = True
        products(0).Checked = True
        products(0).Checked = False
        Dim fda As List(Of RALVOTROFan) = selectFans()
        Assert.NotEmpty(fda)
        Assert.All(fda, Sub(f) Assert.Equal("FDA", f.FanGroupId))
    End Sub

    <Fact>
    Public Sub ShowTechnicalInformationAndDoubleClickOpenTheTechnicalScreenForTheRow()
        Dim screen As frmFanCentrifugalSelect = DirectCast(OpenGroup("BDB"), frmFanCentrifugalSelect)
        Dim modals As New Program.Modals
        modals.Run(Sub() screen.SetDuty(2.5, 700, Drabetec.Cheetah2.Constants.VolumeUnit.vuM3S, Drabetec.Cheetah2.Constants.PressureUnit.puPa, Drabetec.Cheetah2.Constants.PressureType.Static))
        Dim technical As frmTechnical = Program.Forms.frmTechnical

        screen.trResults.FocusedNode = screen.trResults.Nodes(2)
        modals.Run(Sub() screen.btnShowTech.PerformClick())
        Assert.True(technical.Visible)
        Assert.Same(screen.trResults.Nodes(2).Tag, technical.myFan)

        screen.trResults.FocusedNode = screen.trResults.Nodes(5)
        modals.Run(Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(screen.trResults, New Object() {EventArgs.Empty}))
        Assert.Same(screen.trResults.Nodes(5).Tag, technical.myFan)
    End Sub

    ' The axial group ANA runs direct at 1440 rpm and takes its blade angle: 2.5 m³/s at 700 Pa total
    ' is met by ANA 630 at 25° on a 4 kW 4-pole motor (frame 112); ANA 500 cannot.
    <Fact>
    Public Sub AxialSelectionListsTheFansForADuty()
        Dim screen As frmFanAxialSelect = DirectCast(OpenGroup("ANA"), frmFanAxialSelect)
        Assert.Equal({"ANA"}, screen.scrollProducts.Controls.Cast(Of Control)().Select(Function(c) c.Text))
        screen.cmbVolumeUnit.EditValue = CShort(Drabetec.Cheetah2.Constants.VolumeUnit.vuM3H)
        screen.cmbPressureUnit.EditValue = CShort(Drabetec.Cheetah2.Constants.PressureUnit.puPa)
        screen.radPressureType.SelectedIndex = 1
        screen.txtVolume.Text = "9000"
        screen.txtPressure.Text = "700"
        Dim modals As New Program.Modals
        modals.Run(Sub() PressEnter(screen.txtPressure))
        Assert.Empty(modals.Messages)
        Dim fan As RALVOTROFan = Assert.Single(Rows(screen.trResults))
        Assert.Equal("ANA630", fan.SKU)
        Assert.Equal({"ANA 630", "630", "25", "1440", "112", "4", "4", "50"}, {"colModel", "colSize", "colPitchAngle", "colSpeed", "colFrame", "colRating", "colPoles", "colHz"}.Select(Function(c) Convert.ToString(Value(screen.trResults, 0, c))))
        Assert.Equal("Power (kW)", screen.colPower.Caption)

        ' The row opens the technical screen and goes to the project.
        modals.Run(Sub() screen.btnShowTech.PerformClick())
        Assert.Same(fan, Program.Forms.frmTechnical.myFan)
        modals.Run(Sub() screen.btnAddToProject.PerformClick())
        Assert.Same(fan, Program.Forms.frmProject.Project.FindByGuid(New Guid(fan.Guid)))

        ' A duty no fan meets.
        modals = New Program.Modals
        screen.txtVolume.Text = "90000"
        modals.Run(Sub() screen.btnSelect.PerformClick())
        Assert.Equal({"Unable to find a solution to your requested criteria."}, modals.Messages)
        Assert.Equal(0, screen.trResults.Nodes.Count)
    End Sub

    ' 2.5 m³/s at 700 Pa: advised velocity 7.8 + (2.5 - 2.1) × 0.6 = 8.04 m/s, velocity pressure
    ' 0.6 × 8.04² = 38.78 Pa; outlet area 2.5 / 8.04 = 0.311 m², so the smallest SISW and DIDW fans
    ' with that area are 630 (tip speed 85 m/s: 85 / (0.63 π) × 60 = 2577 rpm). At 1000 rpm (DIDW)
    ' n = 5.54 × 1000 × √2.5 / 700^0.75 = 64.37, tip speed 32.99 m/s, volume ratio 8.04 / 32.99 =
    ' 0.244, pressure ratio 700 / (0.6 × 32.99²) = 1.072: centrifugal (20-90, ≤ 0.35, 0.3-1.3). At
    ' 2000 rpm (SISW) n = 128.73, ratios 0.122 and 0.268: axial (70-400, 0.1-0.6, 0.05-0.45).
    <Fact>
    Public Sub FanTypeSelectionBySpecificSpeedBehindTheLicence()
        Dim main As frmMain = Program.Start()
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, main.btnFanSelection.Visibility)
        main.btnFanSelection.PerformClick()
        Dim screen As frmFanSelection = Program.Forms.frmFanSelection
        Program.Pump(Function() screen.Visible)
        Dim groups As Func(Of String()) = Function() screen.scrollResults.Controls.OfType(Of HoverButton)().Select(Function(b) b.Text).ToArray()

        screen.cmbVolumeUnit.EditValue = CShort(Drabetec.Cheetah2.Constants.VolumeUnit.vuM3S)
        screen.cmbPressureUnit.EditValue = CShort(Drabetec.Cheetah2.Constants.PressureUnit.puPa)
        screen.txtVolume.Text = "2.5"
        screen.txtPressure.Text = "700"
        Assert.Equal({8.04, 38.78}, {CDbl(screen.txtAdvisedVelocity.EditValue), CDbl(screen.txtVelocityPressure.EditValue)})
        Assert.Equal({630, 2577, 630, 2577}, {CInt(screen.txtAxialFanSize.EditValue), CInt(screen.txtAxialMaxOperatingSpeed.EditValue), CInt(screen.txtCentrifugalFanSize.EditValue), CInt(screen.txtCentrifugalMaxOperatingSpeed.EditValue)})
        Assert.Empty(groups())

        screen.calCentrifugalRequiredOperatingSpeed.Text = "1000"
        Assert.Equal({64.37, 0.244, 1.072}, {CDbl(screen.txtCentrifugalSpecificSpeed.EditValue), CDbl(screen.txtCentrifugalVolumeRatio.EditValue), CDbl(screen.txtCentrifugalPressureRatio.EditValue)})
        Assert.Equal({"BDB", "FDA"}, groups())
        screen.calAxialRequiredOperatingSpeed.Text = "2000"
        Assert.Equal({128.73, 0.122, 0.268}, {CDbl(screen.txtAxialSpecificSpeed.EditValue), CDbl(screen.txtAxialVolumeRatio.EditValue), CDbl(screen.txtAxialPressureRatio.EditValue)})
        Assert.Equal({"ANA", "BDB", "FDA"}, groups())
        ' One under the other, the centrifugal groups below the axial one.
        Dim buttons As HoverButton() = screen.scrollResults.Controls.OfType(Of HoverButton)().ToArray()
        Assert.True(buttons(0).Bottom <= buttons(1).Top And buttons(1).Bottom <= buttons(2).Top)

        ' The same duty in cfm and in wg (1 m³/s = 2118.88 cfm, 1 in wg = 249.09 Pa): the velocity
        ' pressure is shown in in wg, 38.78 / 249.09 = 0.16.
        screen.cmbVolumeUnit.EditValue = CShort(Drabetec.Cheetah2.Constants.VolumeUnit.vuCFM)
        screen.cmbPressureUnit.EditValue = CShort(Drabetec.Cheetah2.Constants.PressureUnit.puInwg)
        screen.txtVolume.Text = "5297.2"
        screen.txtPressure.Text = "2.8103"
        Assert.Equal({8.04, 0.16}, {CDbl(screen.txtAdvisedVelocity.EditValue), CDbl(screen.txtVelocityPressure.EditValue)})
        Assert.Equal(64.37, CDbl(screen.txtCentrifugalSpecificSpeed.EditValue), 1)
        Assert.Equal({"ANA", "BDB", "FDA"}, groups())

        ' A group opens its screen with the duty (total pressure) and lists its fans.
        Dim modals As New Program.Modals
        modals.Run(Sub() Program.Click(screen.scrollResults.Controls.OfType(Of HoverButton)().First(Function(b) b.Text = "ANA")))
        Dim axial As frmFanAxialSelect = Program.Forms.frmFanAxialSelect
        Assert.True(axial.Visible)
        Assert.Equal({"5297.2", "2.8103"}, {axial.txtVolume.Text, axial.txtPressure.Text})
        Assert.Equal(CShort(Drabetec.Cheetah2.Constants.VolumeUnit.vuCFM), axial.cmbVolumeUnit.EditValue)
        Assert.Equal(1, axial.radPressureType.SelectedIndex)
        Dim fan As RALVOTROFan = Assert.Single(Rows(axial.trResults))
        Assert.Equal(Drabetec.Cheetah2.Constants.PressureType.Total, fan.SelectionInformation.PressureType)
        Assert.Equal(5297.2, fan.SelectionInformation.Volume, 1)

        modals.Run(Sub() Program.Click(screen.scrollResults.Controls.OfType(Of HoverButton)().First(Function(b) b.Text = "BDB")))
        Dim centrifugal As frmFanCentrifugalSelect = Program.Forms.frmFanCentrifugalSelect
        Assert.True(centrifugal.Visible)
        Assert.Equal(1, centrifugal.radPressureType.SelectedIndex)
        Assert.NotEmpty(Rows(centrifugal.trResults))
        Assert.All(Rows(centrifugal.trResults), Sub(f) Assert.Equal(5297.2, f.SelectionInformation.Volume, 1))
        Assert.Empty(modals.Messages)
    End Sub

End Class
