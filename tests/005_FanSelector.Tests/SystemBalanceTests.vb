Imports System.Reflection
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit
Imports ZedGraph

''' <summary>
''' System balance (J13) and its interest point editor (J14), opened from the menu item that the
''' licence's AllowSystemBalance keeps hidden. The base fan is the shipped BDB 400 (test curve at
''' 1450 rpm); duties are in m³/s, Pa and kW.
''' </summary>
Public Class SystemBalanceTests

    ''' <summary>Opens the screen and starts from a new BDB 400 base fan with nothing locked.</summary>
    Private Shared Function Open() As frmSystemBalance
        Dim main As frmMain = Program.Start()
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, main.btnSystemBalance.Visibility)
        main.btnSystemBalance.PerformClick()
        Dim screen As frmSystemBalance = Program.Forms.frmSystemBalance
        Program.Pump(Function() screen.Visible)
        screen.cmbFanGroup.EditValue = "BDB"
        screen.cmbSize.SelectedIndex = 1
        screen.cmbSize.SelectedIndex = 0
        Assert.Equal("BDB400", screen.SystemBalance.BaseFan.SKU)
        screen.lokSpeed.Checked = False
        screen.lokVolume.Checked = False
        screen.lokPressure.Checked = False
        screen.lokSystemConstant.Checked = False
        screen.cmbVolumeUnit.EditValue = 0S
        screen.cmbPressureUnit.EditValue = 0S
        screen.cmbPowerUnit.EditValue = 0S
        Return screen
    End Function

    Private Shared Sub Apply(ByVal Screen As frmSystemBalance, ByVal Volume As Double, ByVal Pressure As Double)
        Screen.txtVolume.EditValue = Volume
        Screen.txtPressure.EditValue = Pressure
        Screen.btnApplySelection.PerformClick()
    End Sub

    ''' <summary>The base fan at 0.8 m³/s and 600 Pa, and an interest point added at 0.6 m³/s and 500 Pa.</summary>
    Private Shared Function AddPoint(ByVal Screen As frmSystemBalance) As RALVOTROFan
        Apply(Screen, 0.8, 600)
        Screen.btnAddInterestPoint.PerformClick()
        Dim editor As frmInterestPoints = Program.Forms.frmInterestPoints
        Program.Pump(Function() editor.Visible)
        editor.txtVolume.EditValue = 0.6
        editor.txtPressure.EditValue = 500.0
        editor.btnApply.PerformClick()
        Program.Pump(Function() editor.IsDisposed)
        Return CType(Screen.SystemBalance.InterestPoints(0), RALVOTROFan)
    End Function

    Private Shared Function Curve(ByVal Screen As frmSystemBalance, ByVal Tag As String) As CurveItem
        Dim index As Integer = Screen.chtSystemBalance.GraphPane.CurveList.IndexOfTag(Tag)
        Return If(index < 0, Nothing, Screen.chtSystemBalance.GraphPane.CurveList(index))
    End Function

    ''' <summary>
    ''' A fan's three curves: the duty dot at its selection, the system curve p = k·Q² through it
    ''' and the fan curve, the test points 1 to 9 taken by the fan laws to the selection speed.
    ''' </summary>
    Private Shared Sub AssertCurves(ByVal Screen As frmSystemBalance, ByVal Fan As RALVOTROFan, ByVal k As Double)
        Dim duty As CurveItem = Curve(Screen, Fan.Guid & "DUTY")
        Assert.Equal(1, duty.Points.Count)
        Assert.Equal(Fan.SelectionVolume, duty.Points(0).X, 6)
        Assert.Equal(Fan.SelectionPressure, duty.Points(0).Y, 6)
        Dim system As CurveItem = Curve(Screen, Fan.Guid)
        Assert.Equal(75, system.Points.Count)
        For i As Integer = 0 To 74
            Assert.InRange(system.Points(i).Y, k * system.Points(i).X ^ 2 * 0.9999, k * system.Points(i).X ^ 2 * 1.0001)
        Next
        Dim fanCurve As CurveItem = Curve(Screen, Fan.Guid & "VOLUMEPRESSURE")
        Dim r As Double = Fan.SelectionSpeed / 1450
        Dim density As Double = Screen.Conditions.ComputeDensity(True) / 1.2
        Assert.Equal(9, fanCurve.Points.Count)
        Assert.Equal(0.9312 * r, fanCurve.Points(0).X, 4)
        Assert.Equal(312.0 * r ^ 2 * density, fanCurve.Points(0).Y, 1)
        Assert.Equal(0.1374 * r, fanCurve.Points(8).X, 4)
        Assert.Equal(1062.5 * r ^ 2 * density, fanCurve.Points(8).Y, 1)
    End Sub

    ''' <summary>
    ''' 0.8 m³/s at 600 Pa: k = 600 / 0.8² = 937.5, which the 1450 rpm test curve meets near
    ''' 0.776 m³/s (between its points 0.7327/629.8 and 0.8319/481.8), so the fan runs at
    ''' 1450 × 0.8 / 0.776 ≈ 1494 rpm and absorbs 0.712 kW × (1494/1450)³ ≈ 0.78 kW; static
    ''' efficiency 0.8 × 600 / 780 ≈ 61.5 %. Locking 1500 rpm moves the duty along the same system
    ''' curve by the fan laws: 0.8 × 1500/1494 ≈ 0.803 m³/s and 937.5 × 0.803² ≈ 604.5 Pa.
    ''' </summary>
    <Fact>
    Public Sub ApplyGivesPowerSpeedEfficiencyAndSystemConstantAndDrawsTheCurves()
        Dim screen As frmSystemBalance = Open()
        Apply(screen, 0.8, 600)
        Assert.Equal("", screen.lblRejectionText.Text)
        Assert.Equal(937.5, CDbl(screen.txtSystemConstant.EditValue), 6)
        Assert.InRange(CDbl(screen.txtSpeed.EditValue), 1492.0, 1497.0)
        Assert.InRange(CDbl(screen.txtPower.EditValue), 0.775, 0.785)
        Assert.InRange(CDbl(screen.txtStaticEfficiency.EditValue), 61.0, 62.0)
        Dim fan As RALVOTROFan = screen.SystemBalance.BaseFan
        Assert.Equal(0.8, fan.SelectionVolume, 4)
        Assert.Equal(600, fan.SelectionPressure, 1)
        AssertCurves(screen, fan, 937.5)

        screen.lokSpeed.Checked = True
        Assert.False(screen.lokVolume.Enabled)
        screen.txtSpeed.EditValue = 1500.0
        screen.btnApplySelection.PerformClick()
        Assert.Equal(1500.0, CDbl(screen.txtSpeed.EditValue))
        Assert.InRange(fan.SelectionVolume, 0.8015, 0.8045)
        Assert.Equal(937.5 * fan.SelectionVolume ^ 2, fan.SelectionPressure, 0)
        Assert.InRange(CDbl(screen.txtPower.EditValue), 0.785, 0.793)
        AssertCurves(screen, fan, 937.5)

        ' A duty the fan cannot reach at its style's 1984 rpm is rejected and says why.
        screen.lokSpeed.Checked = False
        screen.cmbSize.SelectedIndex = 1
        screen.cmbSize.SelectedIndex = 0
        Apply(screen, 3.0, 2000)
        Assert.NotEqual("", screen.lblRejectionText.Text)
        ' An interest point taken from it opens with no results to show.
        screen.btnAddInterestPoint.PerformClick()
        Dim editor As frmInterestPoints = Program.Forms.frmInterestPoints
        Program.Pump(Function() editor.Visible)
        Assert.Equal(3.0, CDbl(editor.txtVolume.EditValue))
        Assert.Equal("", editor.txtSpeed.Text)
        Assert.Equal("", editor.txtSystemConstant.Text)
        editor.btnClose.PerformClick()
        Program.Pump(Function() editor.IsDisposed)
    End Sub

    ''' <summary>Runs an action, answering Yes to the message box it asks.</summary>
    Private Shared Function AnswerYes(ByVal Job As Action) As String
        Dim asked As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f.GetType().Name = "MessageBoxForm")
                                   If box Is Nothing OrElse asked IsNot Nothing Then Return
                                   asked = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                                   box.DialogResult = DialogResult.Yes
                               End Sub
        timer.Start()
        Try
            Job()
        Finally
            timer.Dispose()
        End Try
        Return asked
    End Function

    ''' <summary>Tells the chart of a mouse button or move at a point given in axis values.</summary>
    Private Shared Sub Mouse(ByVal Screen As frmSystemBalance, ByVal Name As String, ByVal X As Double, ByVal Y As Double)
        Dim at As System.Drawing.PointF = Screen.chtSystemBalance.GraphPane.GeneralTransform(X, Y, CoordType.AxisXYScale)
        GetType(Control).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Screen.chtSystemBalance, New Object() {New MouseEventArgs(MouseButtons.Left, 1, CInt(at.X), CInt(at.Y), 0)})
    End Sub

    Private Shared Function Row(ByVal Screen As frmSystemBalance, ByVal Node As DevExpress.XtraTreeList.Nodes.TreeListNode) As Double()
        Return {Node.GetValue(Screen.colVolume), Node.GetValue(Screen.colPressure), Node.GetValue(Screen.colPower), Node.GetValue(Screen.colSpeed), Node.GetValue(Screen.colStaticEfficiency)}.Select(Function(v) CDbl(v)).ToArray()
    End Function

    ''' <summary>
    ''' Add opens the editor on a copy of the base duty; Apply reselects it and its row and curves
    ''' follow. 0.6 m³/s at 500 Pa (k = 1388.9) meets the test curve near 0.697 m³/s, so about
    ''' 1450 × 0.6 / 0.697 ≈ 1248 rpm. Edit reopens it (400 Pa: k = 1111.1); Delete, answered Yes,
    ''' removes its row, its curves and the point.
    ''' </summary>
    <Fact>
    Public Sub InterestPointsAreAddedEditedAndDeletedEachRecomputed()
        Dim screen As frmSystemBalance = Open()
        Apply(screen, 0.8, 600)
        screen.btnAddInterestPoint.PerformClick()
        Dim editor As frmInterestPoints = Program.Forms.frmInterestPoints
        Program.Pump(Function() editor.Visible)
        Assert.Equal(0.8, CDbl(editor.txtVolume.EditValue))
        Assert.Equal(937.5, CDbl(editor.txtSystemConstant.EditValue), 6)
        Dim point As RALVOTROFan = CType(screen.SystemBalance.InterestPoints(0), RALVOTROFan)
        Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = screen.tlInterestPoints.Nodes(0)
        Assert.Same(point, node.Tag)
        Assert.Equal("-", node.GetValue(screen.colVolume))

        editor.txtVolume.EditValue = 0.6
        editor.txtPressure.EditValue = 500.0
        editor.btnApply.PerformClick()
        Program.Pump(Function() editor.IsDisposed)
        Assert.Equal(1, node.GetValue(screen.colIndex))
        Assert.Equal({point.SelectionVolume, point.SelectionStaticPressure, point.SelectionPower, point.SelectionSpeed, point.SelectionStaticEfficiency}, Row(screen, node))
        Assert.Equal(0.6, point.SelectionVolume, 4)
        Assert.Equal(500, point.SelectionStaticPressure, 1)
        Assert.InRange(point.SelectionSpeed, 1244.0, 1252.0)
        AssertCurves(screen, point, 500 / 0.36)
        ' The base fan keeps its own duty.
        Assert.Equal(0.8, screen.SystemBalance.BaseFan.SelectionVolume, 4)

        screen.tlInterestPoints.FocusedNode = node
        screen.btnEditInterestPoint.PerformClick()
        editor = Program.Forms.frmInterestPoints
        Program.Pump(Function() editor.Visible)
        Assert.Equal(0.6, CDbl(editor.txtVolume.EditValue))
        Assert.Equal(500.0, CDbl(editor.txtPressure.EditValue))
        editor.txtPressure.EditValue = 400.0
        editor.btnApply.PerformClick()
        Program.Pump(Function() editor.IsDisposed)
        Assert.Equal(400, Row(screen, node)(1), 1)
        Assert.True(Row(screen, node)(3) < 1244.0)
        AssertCurves(screen, point, 400 / 0.36)

        screen.tlInterestPoints.FocusedNode = node
        Assert.Equal("Please confirm you wish to delete this Interest Point?", AnswerYes(Sub() screen.btnDeleteInterestPoint.PerformClick()))
        Assert.Equal(0, screen.tlInterestPoints.Nodes.Count)
        Assert.Equal(0, screen.SystemBalance.InterestPoints.Count)
        Assert.Null(Curve(screen, point.Guid))
        Assert.Null(Curve(screen, point.Guid & "DUTY"))
        Assert.Null(Curve(screen, point.Guid & "VOLUMEPRESSURE"))
        Assert.NotNull(Curve(screen, screen.SystemBalance.BaseFan.Guid & "DUTY"))
    End Sub

    ''' <summary>
    ''' The power unit chosen in the editor is the point's: 0.6 m³/s at 500 Pa asked again in hp gives
    ''' its power in hp, 1.341 times the kW figure, in the editor and in its row.
    ''' </summary>
    <Fact>
    Public Sub AnInterestPointTakesThePowerUnitChosenForIt()
        Dim screen As frmSystemBalance = Open()
        Dim point As RALVOTROFan = AddPoint(screen)
        Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = screen.tlInterestPoints.Nodes(0)
        Dim kW As Double = point.SelectionPower

        screen.tlInterestPoints.FocusedNode = node
        screen.btnEditInterestPoint.PerformClick()
        Dim editor As frmInterestPoints = Program.Forms.frmInterestPoints
        Program.Pump(Function() editor.Visible)
        editor.cmbPowerUnit.EditValue = 1S
        editor.btnApply.PerformClick()
        Dim shown As Double = CDbl(editor.txtPower.EditValue)
        Program.Pump(Function() editor.IsDisposed)
        Assert.Equal(Drabetec.Cheetah2.Constants.PowerUnit.puHP, point.SelectionInformation.PowerUnit)
        Assert.Equal(kW * 1.341, point.SelectionPower, 4)
        Assert.Equal(point.SelectionPower, shown, 4)
        Assert.Equal(point.SelectionPower, Row(screen, node)(2), 4)
    End Sub

    ''' <summary>
    ''' A change of the volume or pressure unit redraws the chart: the base fan's and the interest
    ''' point's curves are drawn again with it.
    ''' </summary>
    <Fact>
    Public Sub AUnitChangeRedrawsTheInterestPointCurves()
        Dim screen As frmSystemBalance = Open()
        Dim point As RALVOTROFan = AddPoint(screen)
        For Each change As Action In {Sub() screen.cmbVolumeUnit.EditValue = 1S, Sub() screen.cmbPressureUnit.EditValue = 1S,
                                      Sub() screen.cmbVolumeUnit.EditValue = 0S, Sub() screen.cmbPressureUnit.EditValue = 0S}
            change()
            For Each fan As RALVOTROFan In {screen.SystemBalance.BaseFan, point}
                Assert.NotNull(Curve(screen, fan.Guid))
                Assert.NotNull(Curve(screen, fan.Guid & "DUTY"))
                Assert.NotNull(Curve(screen, fan.Guid & "VOLUMEPRESSURE"))
            Next
        Next
        AssertCurves(screen, point, 500 / 0.36)
    End Sub

    ''' <summary>
    ''' Dragging the base fan's dot with the volume locked moves only the pressure: the fan is
    ''' reselected at 0.8 m³/s and the dropped pressure, and k follows (P / 0.64).
    ''' </summary>
    <Fact>
    Public Sub DraggingTheDutyDotReselectsTheFan()
        Dim screen As frmSystemBalance = Open()
        Apply(screen, 0.8, 600)
        screen.lokVolume.Checked = True
        Application.DoEvents()
        Mouse(screen, "OnMouseDown", 0.8, 600)
        Mouse(screen, "OnMouseMove", 0.8, 800)
        Mouse(screen, "OnMouseUp", 0.8, 800)
        Dim fan As RALVOTROFan = screen.SystemBalance.BaseFan
        Assert.Equal(0.8, fan.SelectionInformation.Volume)
        Assert.InRange(fan.SelectionInformation.Pressure, 780.0, 820.0)
        Assert.Equal(0.8, CDbl(screen.txtVolume.EditValue), 4)
        Assert.Equal(fan.SelectionInformation.Pressure, CDbl(screen.txtPressure.EditValue), 1)
        Assert.Equal(fan.SelectionInformation.Pressure / 0.64, CDbl(screen.txtSystemConstant.EditValue), 3)
        Assert.True(CDbl(screen.txtSpeed.EditValue) > 1500)
        AssertCurves(screen, fan, fan.SelectionInformation.Pressure / 0.64)
        screen.lokVolume.Checked = False
    End Sub

    ''' <summary>
    ''' At 1500 rpm (speed locked) 0.8 m³/s at 600 Pa gives 0.803 m³/s and 0.789 kW at 1.2 kg/m³.
    ''' At 60 °C the density is 1.2 × 293.15 / 333.15 = 1.0559 kg/m³ (ratio 0.8799), the fan's
    ''' pressures fall by that ratio, and the duty slides down the system curve k = 937.5 to where
    ''' the test curve meets k / 0.8799 = 1065 (0.7516 m³/s at 1450 rpm): 0.7516 × 1500 / 1450 =
    ''' 0.7775 m³/s, absorbing 0.7057 kW × (1500/1450)³ × 0.8799 = 0.6875 kW. The interest point is
    ''' reselected too. Cancel leaves everything as it was.
    ''' </summary>
    <Fact>
    Public Sub ChangedConditionsChangeTheDensityAndTheResults()
        Dim screen As frmSystemBalance = Open()
        screen.lokSpeed.Checked = True
        screen.txtSpeed.EditValue = 1500.0
        Apply(screen, 0.8, 600)
        Dim fan As RALVOTROFan = screen.SystemBalance.BaseFan
        Assert.Equal(1.2, CDbl(screen.txtDensity.EditValue), 6)
        Assert.InRange(fan.SelectionVolume, 0.8015, 0.8045)
        screen.btnAddInterestPoint.PerformClick()
        Dim editor As frmInterestPoints = Program.Forms.frmInterestPoints
        Program.Pump(Function() editor.Visible)
        editor.btnApply.PerformClick()
        Program.Pump(Function() editor.IsDisposed)
        Dim point As RALVOTROFan = CType(screen.SystemBalance.InterestPoints(0), RALVOTROFan)
        Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = screen.tlInterestPoints.Nodes(0)
        Dim before As Double = point.SelectionPower

        Dim shown As Decimal() = Nothing
        Dim modals As New Program.Modals
        modals.Dialogs.Enqueue(Sub(window)
                                   Dim conditions As frmConditions = CType(window, frmConditions)
                                   shown = {conditions.txtTemperature.Value, conditions.txtAltitude.Value, conditions.txtDensity.Value}
                                   conditions.txtTemperature.Value = 60
                                   conditions.btnOK.PerformClick()
                               End Sub)
        modals.Run(Sub() screen.btnDensity.PerformClick())
        Assert.Equal({20D, 0D, 0D}, shown)
        Assert.Equal(1.0559, CDbl(screen.txtDensity.EditValue), 4)
        Assert.Equal(1500.0, CDbl(screen.txtSpeed.EditValue))
        Assert.InRange(fan.SelectionVolume, 0.7755, 0.7795)
        Assert.Equal(937.5 * fan.SelectionVolume ^ 2, fan.SelectionPressure, 0)
        Assert.InRange(CDbl(screen.txtPower.EditValue), 0.6835, 0.6915)
        AssertCurves(screen, fan, 937.5)
        Assert.True(point.SelectionPower < before)
        Assert.Equal({point.SelectionVolume, point.SelectionStaticPressure, point.SelectionPower, point.SelectionSpeed, point.SelectionStaticEfficiency}, Row(screen, node))
        AssertCurves(screen, point, 937.5)

        modals = New Program.Modals
        modals.Dialogs.Enqueue(Sub(window)
                                   Dim conditions As frmConditions = CType(window, frmConditions)
                                   shown = {conditions.txtTemperature.Value, conditions.txtAltitude.Value, conditions.txtDensity.Value}
                                   conditions.txtTemperature.Value = 20
                                   conditions.btnCancel.PerformClick()
                               End Sub)
        modals.Run(Sub() screen.btnDensity.PerformClick())
        Assert.Equal({60D, 0D, 0D}, shown)
        Assert.Equal(60.0, screen.Conditions.OperatingTemperature)
        Assert.Equal(1.0559, CDbl(screen.txtDensity.EditValue), 4)
        screen.Conditions.OperatingTemperature = 20
        screen.txtDensity.EditValue = screen.Conditions.ComputeDensity(True)
    End Sub

End Class
