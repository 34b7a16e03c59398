Imports System.Drawing
Imports DevExpress.XtraPrinting
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

''' <summary>The project's summary sheet (J6), printed from the Projects screen and saved as PDF.</summary>
Public Class SummaryReportTests

    ''' <summary>Two fans in the project: each fan's row has a value under every heading, all on the page.</summary>
    <Fact>
    Public Sub EveryFanValueStandsUnderItsHeading()
        ' Two fans are taken from the same selection, and each gets its own Reference so that its
        ' row can be found by that text alone.
        Program.Start()
        Dim project As frmProject = Program.Forms.frmProject
        Dim fans As RALVOTROFan() = {PrintTests.SelectedFan(), PrintTests.SelectedFan()}
        fans(0).Reference = "Supply"
        fans(1).Reference = "Extract"
        For Each fan As RALVOTROFan In fans
            project.AddFan(fan)
        Next
        clsGlobal.SwitchForm(project)
        Dim printed = PrintTests.PrintFrom(Sub() project.btnPrintSummary.PerformClick(), Sub(options) options.chkSummary.Checked = True)
        Dim page As Page = printed.Item1(0)
        Dim texts As List(Of TextBrick) = page.Bricks.OfType(Of TextBrick)().ToList()
        ' The heading row is located by the vertical position of the "Reference" brick. Every text
        ' brick at exactly that Y, sorted left to right, counts as a heading, so one row's bricks
        ' must share the same Rect.Y.
        Dim top As Single = texts.First(Function(b) b.Text = "Reference").Rect.Y
        Dim headings As List(Of TextBrick) = texts.Where(Function(b) b.Rect.Y = top).OrderBy(Function(b) b.Rect.X).ToList()
        Assert.Equal(15, headings.Count)
        ' If the last heading's right edge is within the page width, then all 15 columns fit on
        ' the one page.
        Assert.True(headings.Last().Rect.Right <= page.PageSize.Width)
        ' The PDF's text, where a long value wraps, without its spaces and line ends.
        Dim pdf As String = System.Text.RegularExpressions.Regex.Replace(printed.Item2, "\s", "")
        For Each fan As RALVOTROFan In fans
            Dim y As Single = texts.First(Function(b) b.Text = fan.Reference).Rect.Y
            Dim values As List(Of TextBrick) = texts.Where(Function(b) b.Rect.Y = y).OrderBy(Function(b) b.Rect.X).ToList()
            Assert.Equal(headings.Count, values.Count)
            For i As Integer = 0 To values.Count - 1
                ' Values and headings are paired by index after both are sorted by X. A value
                ' passes only if its horizontal midpoint lies strictly between its heading's left
                ' and right edges.
                Dim middle As Single = values(i).Rect.X + values(i).Rect.Width / 2
                Assert.True(middle > headings(i).Rect.Left AndAlso middle < headings(i).Rect.Right, values(i).Text & " under " & headings(i).Text)
                Assert.Contains(values(i).Text.Replace(" ", ""), pdf)
            Next
            ' Column 2 holds the full description, column 13 the speed rounded to a whole number,
            ' and column 14 starts with the active motor's description.
            Assert.Equal(fan.FullDescription, values(2).Text)
            Assert.Equal(Math.Round(fan.SelectionSpeed).ToString(), values(13).Text)
            Assert.StartsWith(fan.Motors.ActiveMotor.Description, values(14).Text)
        Next
    End Sub

    ''' <summary>A fan selected in m³/h (9000): its volume prints in m3/s, as its heading says.</summary>
    <Fact>
    Public Sub ValuesOfAFanSelectedInCubicMetresPerHourPrintInTheHeadingsUnits()
        ' 9000 m³/h is 9000 / 3600 = 2.5 m³/s, which the summary prints as "2.50".
        Dim fan As RALVOTROFan = TechnicalTests.SelectedFans(Constants.MotorPosition.Z, 9000, Constants.VolumeUnit.vuM3H).First()
        fan.Reference = "Selected in m3/h"
        Dim project As frmProject = Program.Forms.frmProject
        project.AddFan(fan)
        clsGlobal.SwitchForm(project)
        Dim texts As List(Of TextBrick) = PrintTests.PrintFrom(Sub() project.btnPrintSummary.PerformClick(), Sub(options) options.chkSummary.Checked = True).Item1(0).Bricks.OfType(Of TextBrick)().ToList()
        Dim y As Single = texts.First(Function(b) b.Text = fan.Reference).Rect.Y
        ' The fifth brick of the fan's row, counted left to right, is the volume column.
        Assert.Equal("2.50", texts.Where(Function(b) b.Rect.Y = y).OrderBy(Function(b) b.Rect.X).ElementAt(4).Text)
    End Sub

End Class
