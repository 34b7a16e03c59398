Imports System.IO
Imports System.Drawing
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

''' <summary>
''' A fan's datasheets printed from the technical screen (J7): the sheets chosen in the print
''' options, merged into one preview and saved from it as PDF.
''' </summary>
Public Class PrintTests

    ''' <summary>
    ''' Prints the technical screen's fan: the options dialog gets Choose, the preview is saved as
    ''' PDF. Returns the previewed pages and the PDF's text.
    ''' </summary>
    Friend Shared Function Print(ByVal Fan As RALVOTROFan, ByVal Choose As Action(Of frmPrintOptions)) As Tuple(Of List(Of DevExpress.XtraPrinting.Page), String)
        Program.Start()
        Dim technical As frmTechnical = Program.Forms.frmTechnical
        technical.ProcessFan(Fan)
        clsGlobal.SwitchForm(technical)
        Return PrintFrom(Sub() technical.btnPrint.PerformClick(), Choose)
    End Function

    Friend Shared Function PrintFrom(ByVal Job As Action, ByVal Choose As Action(Of frmPrintOptions)) As Tuple(Of List(Of DevExpress.XtraPrinting.Page), String)
        Dim pdf As String = Path.Combine(Path.GetTempPath(), "datasheet-" & Guid.NewGuid().ToString("N") & ".pdf")
        Dim pages As New List(Of DevExpress.XtraPrinting.Page)
        Dim modals As New Program.Modals
        modals.Dialogs.Enqueue(Sub(window)
                                   Dim options As frmPrintOptions = DirectCast(window, frmPrintOptions)
                                   For Each box As DevExpress.XtraEditors.CheckEdit In {options.chkPrintTechnical, options.chkPrintChart, options.chkPrintDrawing, options.chkSoundDesign, options.chkIsolator, options.chkSummary}
                                       box.Checked = False
                                   Next
                                   Choose(options)
                                   options.btnContinue.PerformClick()
                               End Sub)
        modals.Dialogs.Enqueue(Sub(window)
                                   Dim preview As frmPrintPreview = DirectCast(window, frmPrintPreview)
                                   pages.AddRange(preview.reportViewer.PrintingSystem.Pages)
                                   modals.Files.Enqueue(pdf)
                                   preview.btnSave.PerformClick()
                                   preview.Close()
                               End Sub)
        modals.Run(Job)
        Assert.Empty(modals.Messages)
        Dim text As String = PdfText(pdf)
        File.Delete(pdf)
        Return Tuple.Create(pages, text)
    End Function

    ''' <summary>Each sheet alone, then all three: one page each, holding the fan's values.</summary>
    <Theory>
    <InlineData("Technical")>
    <InlineData("Chart")>
    <InlineData("Drawing")>
    <InlineData("Technical,Chart,Drawing")>
    Public Sub ChosenDatasheetsArePreviewedAndSavedAsPdf(ByVal Sheets As String)
        Dim fan As RALVOTROFan = SelectedFan()
        Dim chosen As String() = Sheets.Split(","c)
        Dim printed = Print(fan, Sub(options)
                                     options.chkPrintTechnical.Checked = chosen.Contains("Technical")
                                     options.chkPrintChart.Checked = chosen.Contains("Chart")
                                     options.chkPrintDrawing.Checked = chosen.Contains("Drawing")
                                 End Sub)
        Dim text As String = printed.Item2
        Assert.Equal(chosen.Length, printed.Item1.Count)
        Dim info As SelectionInformation = fan.SelectionInformation
        If chosen.Contains("Technical") Then
            Assert.Contains("Technical Data", text)
            For Each value As String In {fan.FullDescription, Conversion.VolumeToString(fan.SelectionVolume, info.VolumeUnit, True),
                                         Conversion.PressureToString(fan.SelectionStaticPressure, info.PressureUnit, True),
                                         fan.SelectionSpeed.ToString("0") & " rpm", fan.SelectionTotalEfficiency.ToString("0.0") & " %",
                                         Conversion.PowerToString(fan.SelectionPower, info.PowerUnit, True), fan.Motors.ActiveMotor.Description}
                Assert.Contains(value, text)
            Next
        End If
        If chosen.Contains("Chart") Then
            Assert.Contains(fan.FullDescription, text)
            Assert.Contains(Conversion.VolumeToString(fan.SelectionVolume, info.VolumeUnit, True) & " @ " & Conversion.PressureToString(fan.SelectionStaticPressure, info.PressureUnit, True), text)
            ' The chart is the page's widest picture (beside the logo), drawn and not left blank.
            Dim chart As Bitmap = CType(printed.Item1(Array.IndexOf(chosen, "Chart")).Bricks.OfType(Of DevExpress.XtraPrinting.ImageBrick)().OrderBy(Function(b) b.Rect.Width).Last().Image, Bitmap)
            Dim drawn As Integer = 0
            For x As Integer = 0 To chart.Width - 1 Step 4
                For y As Integer = 0 To chart.Height - 1 Step 4
                    If chart.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then drawn += 1
                Next
            Next
            Assert.True(drawn > 1000, drawn & " drawn pixels")
        End If
        If chosen.Contains("Drawing") Then
            ' BDB 630 style S1 on frame 112, motor on the right (Z), 90° discharge, medium bearings.
            For Each value As String In {"A", "B", "H", "882", "787", "693"}
                Assert.Contains(value, text)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Without a licence the sound design and isolator sheets are not offered; behind that check
    ''' they print the fan's sound design and isolators.
    ''' </summary>
    <Fact>
    Public Sub SoundDesignAndIsolatorSheetsAreOfferedOnlyByTheLicence()
        Dim fan As RALVOTROFan = SelectedFan()
        Dim connection As New Mono.Data.Sqlite.SqliteConnection(Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.ConnectionString)
        Call New DataLayer().IsolatorSelection(fan, connection, New IsolatorInformation With {.UserDefinedChanges = True, .UseStandardIsolatorPositions = True,
            .WeightBareFan = 100, .WeightMotor = 40, .WeightFanBase = 20, .PointXPtC = 1000, .PointYPtC = 800})
        fan.SoundDesign = New SoundDesign With {.OutletWidthMM = 500, .OutletHeightMM = 500, .RoomSizeWidthM = 5, .RoomSizeLengthM = 4, .RoomSizeHeightM = 3,
            .ReverberationTimeS = 0.6, .SoundReachingRoomPC = 50, .SoundReachingOutletPC = 50, .DistanceToListenerM = 2,
            .OutletType = Constants.OutletType.FlushWithSurface, .RequiredNoiseRatingCriteria = "NR35"}
        fan.SoundDesign.FanSWLdB = {90, 89, 87, 85, 82, 78, 73, 67}
        fan.SoundDesign.RequireddB = {79, 63, 52, 45, 39, 35, 32, 30}
        fan.SoundDesign.AddDuctWorkSection(New DuctWorkSection With {.DuctType = Constants.DuctType.UnlinedStaightDuct, .SubDuctType = Constants.SubDuctType.Rectangular,
            .DuctWidth = 500, .DuctHeight = 500, .DuctLength = 2000, .CorrectionsdB = {0.6, 0.6, 0.45, 0.3, 0.3, 0.3, 0.3, 0.3}})
        Call New DataLayer().SoundDesignCalculateTreatment(fan, connection)

        Dim offered As New List(Of Boolean)
        Dim printed = Print(fan, Sub(options)
                                     offered.Add(options.chkSoundDesign.Visible)
                                     offered.Add(options.chkIsolator.Visible)
                                     options.chkSoundDesign.Checked = True
                                     options.chkIsolator.Checked = True
                                 End Sub)
        Assert.Equal({False, False}, offered)
        Assert.Equal(2, printed.Item1.Count)
        Dim text As String = printed.Item2
        ' The sound sheet: the fan's 90 dB at 63 Hz entering the system and the criterion.
        Assert.Contains("Sound Design Report", text)
        Assert.Contains("90.00", text)
        Assert.Contains("Required noise levels NR35", text)
        ' The attenuator heading and its column headers stand below the sound table its rows made taller.
        Dim sheet As List(Of DevExpress.XtraPrinting.TextBrick) = printed.Item1.SelectMany(Function(p) p.Bricks.OfType(Of DevExpress.XtraPrinting.TextBrick)()).ToList()
        Dim tableBottom As Single = sheet.First(Function(b) b.Text = "Additional treatment required").Rect.Bottom
        Assert.True(sheet.First(Function(b) b.Text = "Selected Attenuator").Rect.Top >= tableBottom)
        Assert.True(sheet.First(Function(b) b.Text = "Module").Rect.Top >= sheet.First(Function(b) b.Text = "Selected Attenuator").Rect.Bottom)
        ' The isolator sheet: the load row and the springs of the isolator selection.
        Assert.Contains("Isolator Selection", text)
        For Each value As String In {"60.2", "SM25-90", "SM25-45", "Minimum Deflection 7.95 mm"}
            Assert.Contains(value, text)
        Next
    End Sub

    ''' <summary>A BDB fan selected as the centrifugal screen asks for it: 2.5 m³/s at 700 Pa, belt drive.</summary>
    Friend Shared Function SelectedFan() As RALVOTROFan
        Program.Start()
        Dim info As New RALVOTROSelectionInformation
        info.Volume = 2.5
        info.Pressure = 700
        info.FanGroups = New ArrayList({"BDB"})
        info.Construction = "SingleScroll"
        info.DriveType = Constants.DriveType.Belt
        info.Bearing = Constants.BearingLoad.Medium
        info.Position = Constants.MotorPosition.RightExtension
        info.Arrangement = Constants.FanArrangement.Set
        info.Hertz = Constants.Hertz.Hertz50
        info.MotorBrand = "AC Motor"
        info.MotorVoltage = 400
        info.ServiceFactor = 0.1
        info.SelectionType = Constants.SelectionType.Optimized
        info.Handing = Constants.FanHanding.CW90
        info.Conditions.OperatingTemperature = 20
        Dim fans As New List(Of RALVOTROFan)
        Dim engine As New Selection
        AddHandler engine.OnFanSelected, Sub(fan As RALVOTROFan, ByRef Cancel As Boolean) fans.Add(fan)
        engine.Selection(info, True)
        Return fans.First(Function(f) f.SKU = "BDB630" And f.FanStyle = "S1")
    End Function

    ''' <summary>The text of a PDF file, read by pdftotext (Debian package poppler-utils).</summary>
    Friend Shared Function PdfText(ByVal file As String) As String
        Dim start As New ProcessStartInfo("pdftotext", """" & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(start)
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

End Class

''' <summary>
''' The project (J5, J6): fans added from the selection and technical screens, listed with their
''' quantities, one removed, and the project's summary printed.
''' </summary>
Public Class ProjectTests

    <Fact>
    Public Sub FansAddedFromBothScreensAreListedOneRemovedAndTheSummaryPrinted()
        Dim main As frmMain = Program.Start()
        Dim project As frmProject = Program.Forms.frmProject
        Dim before As Integer = project.Project.Count

        ' The selection screen: BDB for 9000 m³/h (2.5 m³/s) at 700 Pa, the first fan listed.
        Dim products As Form = Program.Forms.frmFanSizingProducts
        clsGlobal.SwitchForm(products)
        Program.Click(Program.Forms.frmFanSizingProducts.pnlFanGroups.Controls(0).Controls(0))
        Dim screen As frmFanCentrifugalSelect = Program.Forms.frmFanCentrifugalSelect
        Program.Pump(Function() screen.Visible)
        screen.txtVolume.Text = "9000"
        screen.txtPressure.Text = "700"
        Dim modals As New Program.Modals
        modals.Run(Sub() screen.btnSelect.PerformClick())
        ' Projects are allowed when no licence says otherwise.
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, screen.btnAddToProject.Visibility)
        screen.trResults.FocusedNode = screen.trResults.Nodes(0)
        Dim first As RALVOTROFan = DirectCast(screen.trResults.Nodes(0).Tag, RALVOTROFan)
        Dim second As RALVOTROFan = DirectCast(screen.trResults.Nodes(1).Tag, RALVOTROFan)
        screen.btnAddToProject.PerformClick()
        Assert.True(project.Visible)

        ' The technical screen: the second fan, added twice, is listed once with a quantity of 2.
        Dim technical As Form = Program.Forms.frmTechnical
        Program.Forms.frmTechnical.ProcessFan(second)
        clsGlobal.SwitchForm(technical)
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, Program.Forms.frmTechnical.btnAddToProject.Visibility)
        Program.Forms.frmTechnical.btnAddToProject.PerformClick()
        Program.Forms.frmTechnical.btnAddToProject.PerformClick()
        Assert.Equal(before + 2, project.dgvFans.Rows.Count)
        Assert.Equal({"1", first.FullDescription, "2", second.FullDescription},
                     {project.dgvFans.Rows(before).Cells(1).Value.ToString(), project.dgvFans.Rows(before).Cells(2).Value.ToString(),
                      project.dgvFans.Rows(before + 1).Cells(1).Value.ToString(), project.dgvFans.Rows(before + 1).Cells(2).Value.ToString()})

        ' The first fan removed.
        project.dgvFans.CurrentCell = project.dgvFans.Rows(before).Cells(0)
        project.btnRemove.PerformClick()
        Assert.Equal(before + 1, project.Project.Count)
        Assert.DoesNotContain(first, project.Project.Items.Cast(Of RALVOTROFan)())
        Assert.Same(second, project.dgvFans.Rows(before).Tag)

        ' The menu's Projects, the header and the summary, the volume in its heading's m3/s.
        main.btnProjects.PerformClick()
        Assert.True(project.Visible)
        project.txtName.Text = "Harbour Hall"
        project.txtQuoteNumber.Text = "Q-1187"
        project.txtContact.Text = "Jane Arkwright"
        project.txtCompany.Text = "Northwind Air"
        project.txtNotes.Text = "Plant room fans"
        Dim printed = PrintTests.PrintFrom(Sub() project.btnPrintSummary.PerformClick(), Sub(options) options.chkSummary.Checked = True)
        Assert.Equal(1, printed.Item1.Count)
        For Each value As String In {"Harbour Hall", "Q-1187", "Jane Arkwright", "Northwind Air", "Plant room fans", second.FullDescription,
                                     Conversion.VolumeToString(second.SelectionVolume / 3600)}
            Assert.Contains(value, printed.Item2)
        Next
    End Sub

End Class
