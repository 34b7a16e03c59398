Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports DevExpress.XtraReports.UI

''' <summary>
''' A fan's chart page on the common landscape layout: the fan and its duty above its performance
''' chart, drawn by CreateWebGraph.
''' </summary>
Public Class rptChart
    Inherits rptCommonLandscape

    Friend WithEvents lblChartTitle As XRLabel
    Friend WithEvents imgChart As XRPictureBox

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Fan As RALVOTROFan)
        MyBase.New(Fan)
        PopulateChart()
    End Sub

    Private Sub PopulateChart()
        Dim info As SelectionInformation = myFan.SelectionInformation
        lblChartTitle = New XRLabel With {.Name = "lblChartTitle", .LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 5.0!), .SizeF = New SizeF(1060.0!, 25.0!), _
                                          .Font = New Font("Arial", 12.0!, FontStyle.Bold), _
                                          .Text = String.Format("{0}   {1} @ {2}", myFan.FullDescription, Conversion.VolumeToString(myFan.SelectionVolume, info.VolumeUnit, True), _
                                                                Conversion.PressureToString(myFan.SelectionStaticPressure, info.PressureUnit, True))}
        ' The chart is drawn at 150 dpi into a bitmap the size of the picture (hundredths of an
        ' inch), so it prints sharper than on screen.
        imgChart = New XRPictureBox With {.Name = "imgChart", .LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 35.0!), .SizeF = New SizeF(1060.0!, 380.0!), _
                                          .Sizing = DevExpress.XtraPrinting.ImageSizeMode.ZoomImage}
        Dim Chart As New Bitmap(1590, 570)
        Chart.SetResolution(150, 150)
        Using g As Graphics = Graphics.FromImage(Chart)
            g.Clear(Color.White)
            Dim Pane As New ZedGraph.MasterPane("", New RectangleF(0, 0, Chart.Width, Chart.Height))
            ' The screen's chart types are not print types: the page draws the fan's options as
            ' the combined power, pressure and efficiency chart.
            Dim Options As ChartOptions = DirectCast(myFan.ChartOptions.Clone(), ChartOptions)
            Options.ChartType = Constants.ChartType.Combined
            Drabetec.Cheetah2.Tools.Charting.CreateWebGraph(Pane, g, myFan, Options)
            Pane.Draw(g)
        End Using
        imgChart.Image = Chart
        Detail.Controls.AddRange(New XRControl() {lblChartTitle, imgChart})
    End Sub

End Class
