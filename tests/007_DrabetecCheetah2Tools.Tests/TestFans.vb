Imports Drabetec.Cheetah2
Imports Xunit

''' <summary>
''' A 630 mm fan (outlet 0.5 m²) with one test curve at 1450 rpm, volume from high to low as the
''' selection expects, selected by 009 at fixed speed for 2.5 m³/s at 700 Pa: the system curve
''' p = 112 Q² meets the curve at 2.7536746 m³/s, 849.2651 Pa, 3.258065 kW.
''' </summary>
Module TestFans
    Function SelectedFan(Optional Diameter As Double = 630) As Fan
        Dim f As New Fan With {.Diameter = Diameter, .Area = 0.5, .MaximumSpeed = 2000, .SelectionSpeed = 1450}
        f.Curves.Add(MakeCurve(1450, 630, 1))
        f.SelectionInformation.Volume = 2.5
        f.SelectionInformation.Pressure = 700
        f.SelectionInformation.SelectionType = Constants.SelectionType.FixedSpeedAbove
        Dim Result = New AeroDynamicSelection().AerodynamicSelection(f)
        If Result <> Constants.SelectionResult.Selected Then Throw New InvalidOperationException(f.RejectionText)
        Return f
    End Function

    ''' <summary>The test curve with volume and pressure times Scale.</summary>
    Function MakeCurve(Speed As Double, Diameter As Double, Scale As Double) As Curve
        Dim c As New Curve With {.Speed = Speed, .Diameter = Diameter, .PitchAngle1 = 20 * Scale}
        c.Volume = {4, 3.5, 3, 2.5, 2, 1.5, 1}.Select(Function(v) v * Scale).ToArray
        c.Pressure = {300, 600, 800, 900, 950, 980, 1000}.Select(Function(p) p * Scale).ToArray
        c.Power = {3.0, 3.2, 3.3, 3.2, 3.0, 2.7, 2.4}.Select(Function(p) p * Scale ^ 2).ToArray
        Return c
    End Function
End Module

''' <summary>What a pane holds, found by the tags DrawPane gives.</summary>
Module Drawn
    Function Items(Pane As ZedGraph.GraphPane, Tag As String) As List(Of ZedGraph.CurveItem)
        Return Pane.CurveList.Where(Function(c) Equals(c.Tag, Tag)).ToList
    End Function

    Function Only(Pane As ZedGraph.GraphPane, Tag As String) As ZedGraph.CurveItem
        Return Assert.Single(Items(Pane, Tag))
    End Function

    Function Texts(Pane As ZedGraph.GraphPane, Tag As String) As List(Of String)
        Return Pane.GraphObjList.OfType(Of ZedGraph.TextObj).Where(Function(t) Equals(t.Tag, Tag)).Select(Function(t) t.Text).ToList
    End Function

    Function Xs(c As ZedGraph.CurveItem) As Double()
        Return Enumerable.Range(0, c.Points.Count).Select(Function(i) c.Points(i).X).ToArray
    End Function

    Function Ys(c As ZedGraph.CurveItem) As Double()
        Return Enumerable.Range(0, c.Points.Count).Select(Function(i) c.Points(i).Y).ToArray
    End Function

    Sub Near(Expected As Double(), Actual As Double(), Optional Places As Integer = 3)
        Assert.Equal(Expected.Length, Actual.Length)
        For i As Integer = 0 To Expected.Length - 1
            Assert.Equal(Expected(i), Actual(i), Places)
        Next
    End Sub
End Module
