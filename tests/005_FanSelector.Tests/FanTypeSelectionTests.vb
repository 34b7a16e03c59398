Imports Drabetec.Cheetah2
Imports Xunit

''' <summary>
''' The fan type selection (J2, behind the licence's AllowFanTypeSelection) handing its duty to the
''' centrifugal screen.
''' </summary>
Public Class FanTypeSelectionTests
    Implements IDisposable

    Private Speed As Object

    ''' <summary>The tests of the program share its screens: the centrifugal screen's inputs go back as saved; the
    ''' fan type screen's volume is emptied while the speed is set (so its specific speed goes back to 0), then the
    ''' speed is as it was.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Forms.frmFanCentrifugalSelect.ResetInputs()
        Program.Forms.frmFanSelection.txtVolume.Text = ""
        Program.Forms.frmFanSelection.calCentrifugalRequiredOperatingSpeed.EditValue = Speed
    End Sub

    ''' <summary>
    ''' 5297.2 cfm (2.5 m³/s) at 2.8103 in wg, 1000 rpm: the BDB group opens the centrifugal screen with the duty in
    ''' those units (the unit boxes' keys are Short, SetDuty gives the enum values) and its advised
    ''' velocity 8.04 m/s; with its results listed the screen goes on answering.
    ''' </summary>
    <Fact>
    Public Sub AGroupOpensTheCentrifugalScreenWithTheDutyInItsUnits()
        Dim main As frmMain = Program.Start()
        main.btnFanSelection.PerformClick()
        Dim screen As frmFanSelection = Program.Forms.frmFanSelection
        Program.Pump(Function() screen.Visible)
        screen.cmbVolumeUnit.EditValue = CShort(Constants.VolumeUnit.vuCFM)
        screen.cmbPressureUnit.EditValue = CShort(Constants.PressureUnit.puInwg)
        screen.txtVolume.Text = "5297.2"
        screen.txtPressure.Text = "2.8103"
        Speed = screen.calCentrifugalRequiredOperatingSpeed.EditValue
        screen.calCentrifugalRequiredOperatingSpeed.Text = "1000"

        Dim modals As New Program.Modals
        modals.Run(Sub() Program.Click(screen.scrollResults.Controls.OfType(Of HoverButton)().First(Function(b) b.Text = "BDB")))
        Dim centrifugal As frmFanCentrifugalSelect = Program.Forms.frmFanCentrifugalSelect
        Assert.True(centrifugal.Visible)
        Assert.Equal({screen.cmbVolumeUnit.Text, screen.cmbPressureUnit.Text}, {centrifugal.cmbVolumeUnit.Text, centrifugal.cmbPressureUnit.Text})
        Assert.Equal("8.04 m/s", centrifugal.lblVelocityValue.Text)
        Assert.NotEmpty(centrifugal.trResults.Nodes)

        ' The screen answers: a message posted to it is handled while it shows the results.
        Dim answered As Boolean
        centrifugal.BeginInvoke(Sub() answered = True)
        Program.Pump(Function() answered)
        Assert.Empty(modals.Messages)
    End Sub

End Class
