Imports System.Drawing
Imports Drabetec.Cheetah2
Imports Xunit

''' <summary>
''' The fan type selection (J2, behind the licence's AllowFanTypeSelection) handing its duty to the
''' centrifugal screen.
''' </summary>
Public Class FanTypeSelectionTests
    Implements IDisposable

    Private Speed As Object
    Private MainSize As Size

    ''' <summary>The tests of the program share its screens: the centrifugal screen's inputs go back as saved; the
    ''' fan type screen's volume is emptied while the speed is set (so its specific speed goes back to 0), then the
    ''' speed is as it was; the main window has its size again.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not MainSize.IsEmpty Then Program.Forms.frmMain.Size = MainSize
        Program.Forms.frmFanCentrifugalSelect.ResetInputs()
        Program.Forms.frmFanSelection.txtVolume.Text = ""
        Program.Forms.frmFanSelection.calCentrifugalRequiredOperatingSpeed.EditValue = Speed
    End Sub

    ''' <summary>
    ''' 5297.2 cfm (2.5 m³/s) at 2.8103 in wg, 1000 rpm: the BDB group opens the centrifugal screen with the duty in
    ''' those units (the unit boxes' keys are Short, SetDuty gives the enum values) and its advised
    ''' velocity 8.04 m/s; with its results listed the screen goes on answering, and its list stops painting at a
    ''' size where the rows and columns fit only while the other scroll bar is hidden.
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

        ' The window made narrower than the listed columns (the horizontal bar alone), then at once as large as
        ' the rows and columns and a little more, less than a bar: the list is painted a few times and stops.
        Dim grid As DataGridView = centrifugal.trResults.Controls.OfType(Of DataGridView)().Single()
        Dim content As New Size(If(grid.RowHeadersVisible, grid.RowHeadersWidth, 0) + grid.Columns.Cast(Of DataGridViewColumn)().Sum(Function(c) c.Width),
                                grid.ColumnHeadersHeight + grid.Rows.Cast(Of DataGridViewRow)().Sum(Function(r) r.Height))
        MainSize = main.Size
        main.Size += New Size(content.Width - 40, content.Height + 40) - grid.Size
        Dim until As DateTime = DateTime.Now.AddSeconds(0.5)
        Program.Pump(Function() DateTime.Now > until)
        main.Size += content + New Size(8, 8) - grid.Size
        Dim paints As Integer
        AddHandler grid.Paint, Sub()
                                   ' Painting without end, the list would keep Application.DoEvents from returning.
                                   paints += 1
                                   If paints = 100 Then grid.Hide()
                               End Sub
        until = DateTime.Now.AddSeconds(1)
        Program.Pump(Function() DateTime.Now > until)
        grid.Show()
        Assert.InRange(paints, 1, 10)
    End Sub

End Class
