Imports Drabetec.Cheetah2

''' <summary>
''' A 630 mm fan with one test curve at 1450 rpm (volume from high to low, as the selection
''' expects), asked for 2.5 m³/s at 700 Pa.
''' </summary>
Module TestFans
    Function MakeFan() As Fan
        Dim f As New Fan With {.Diameter = 630, .Area = 0.5, .MaximumSpeed = 2000, .SelectionSpeed = 1450}
        f.Curves.Add(MakeCurve(1450, 630))
        f.SelectionInformation.Volume = 2.5
        f.SelectionInformation.Pressure = 700
        Return f
    End Function

    Function MakeCurve(Speed As Double, Diameter As Double) As Curve
        Dim c As New Curve With {.Speed = Speed, .Diameter = Diameter}
        c.Volume = {4, 3.5, 3, 2.5, 2, 1.5, 1}
        c.Pressure = {300, 600, 800, 900, 950, 980, 1000}
        c.Power = {3.0, 3.2, 3.3, 3.2, 3.0, 2.7, 2.4}
        Return c
    End Function
End Module
