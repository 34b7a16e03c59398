Imports System.IO
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

''' <summary>
''' The program's screens on the stand-in controls (stubs/DevExpress): a menu item reaches its
''' handler, a screen opens with its lookups bound, a product button opens its selection screen,
''' a tree list shows the rows the screen appends, and a report is previewed and saved as PDF
''' through the preview's own bar.
''' </summary>
Public Class StandInFormsTests

    <Fact>
    Public Sub ConfigurationMenuItemOpensScreenWithItsLookupsBound()
        Dim main As frmMain = Program.Start()
        main.btnConfiguration.PerformClick()
        Dim configuration As frmConfiguration = Program.Forms.frmConfiguration
        Program.Pump(Function() configuration.Visible)
        Assert.Same(main, configuration.MdiParent)

        ' The unit lookups list the shipped units (tUnits) and show the default settings' units:
        ' volume unit 1 and pressure unit 0.
        Dim volumeUnits As DataTable = CType(configuration.cmbVolumeUnit.Properties.DataSource, DataTable)
        Assert.Equal({"m³/s", "m³/h", "l/s", "cfm"}, volumeUnits.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("fUnitText"))).ToArray())
        Assert.Equal("m³/h", configuration.cmbVolumeUnit.Text)
        Assert.Equal("Pa", configuration.cmbPressureUnit.Text)
        Assert.Equal(1, configuration.cmbVolumeUnit.ItemIndex)
    End Sub

    <Fact>
    Public Sub ProductButtonOpensCentrifugalSelectionForItsGroup()
        Dim main As frmMain = Program.Start()
        main.btnFanSizing.PerformClick()
        Dim products As frmFanSizingProducts = Program.Forms.frmFanSizingProducts
        Program.Pump(Function() products.Visible)
        Dim fdaButton As HoverButton = products.pnlFanGroups.Controls(0).Controls.OfType(Of HoverButton)().Single(Function(b) b.Text = "FDA")

        Program.Click(fdaButton)

        Dim selection As frmFanCentrifugalSelect = Program.Forms.frmFanCentrifugalSelect
        Program.Pump(Function() selection.Visible)
        Assert.Same(main, selection.MdiParent)
        ' The product boxes of the group's category are listed and only the clicked group is ticked.
        Dim boxes = selection.scrollProducts.Controls.OfType(Of DevExpress.XtraEditors.CheckEdit)().ToList()
        Assert.Equal({"BDB", "FDA"}, boxes.Select(Function(b) b.Text).ToArray())
        Assert.Equal({"FDA"}, boxes.Where(Function(b) b.Checked).Select(Function(b) b.Text).ToArray())
    End Sub

    <Fact>
    Public Sub DuctSectionAddedOnSoundTabIsListedInTheDuctworkTree()
        Program.Start()
        Dim technical As frmTechnical = Program.Forms.frmTechnical
        technical.ProcessFan(SelectedFan())
        clsGlobal.SwitchForm(technical)
        ' The sound tab is hidden without a licence; its job is run from behind that check.
        technical.btnSound.PerformClick()
        Assert.Same(technical.tpSound, technical.tcTechScreen.SelectedTabPage)

        ' The duct lookups open on the first duct type and its first description.
        technical.txtDuctWidth.Value = 400
        technical.txtDuctHeight.Value = 300
        technical.txtDuctLength.Value = 2
        technical.btnAddDuct.PerformClick()

        Assert.Equal(1, technical.tlDuctworkSystem.Nodes.Count)
        Dim section As DuctWorkSection = Assert.IsType(Of DuctWorkSection)(technical.tlDuctworkSystem.Nodes(0).Tag)
        Assert.Equal(400, section.DuctWidth)
        Dim shown As DataGridView = technical.tlDuctworkSystem.Controls.OfType(Of DataGridView)().Single()
        Assert.Equal({"Unlined straight duct", "Rectangular", "400", "300", "2"},
                     shown.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue)).ToArray())
    End Sub

    <Fact>
    Public Sub SummaryReportIsPreviewedAndSavedAsPdfWithTheProjectValues()
        Program.Start()
        Dim project As New Project With {.Name = "Harbour Hall", .QuoteNumber = "Q-1187", .ProjectDate = "14/12/2026",
                                         .Contact = "Jane Arkwright", .Company = "Northwind Air", .Address = "4 Quay Street",
                                         .Telephone = "0161 496 0000", .Fax = "-", .Email = "jane@example.com", .Notes = "Plant room fans"}
        Dim report As New rptSummary(project)
        report.PopulateProject()
        report.CreateDocument()

        Using preview As New frmPrintPreview
            preview.DocumentName = "Project Summary"
            preview.Report = report
            preview.Show()
            Application.DoEvents()
            ' The landscape summary fits one page; the status bar and the commands follow the document.
            Assert.Equal(1, preview.reportViewer.PrintingSystem.Pages.Count)
            Assert.Equal("Page 1 of 1", preview.lblStatus.Caption)
            Assert.True(preview.btnSave.Enabled)
            Dim page As System.Drawing.SizeF = preview.reportViewer.PrintingSystem.Pages(0).PageSize
            Assert.True(page.Width > page.Height)

            ' Save runs the checked format of its drop-down, PDF at first; the file dialog is answered
            ' with a path.
            Dim pdf As String = Path.Combine(Path.GetTempPath(), "summary-" & Guid.NewGuid().ToString("N") & ".pdf")
            Dim modals As New Program.Modals
            modals.Files.Enqueue(pdf)
            modals.Run(Sub() preview.btnSave.PerformClick())

            Dim text As String = PdfText(pdf)
            For Each value As String In {"Harbour Hall", "Q-1187", "Jane Arkwright", "Northwind Air", "4 Quay Street", "jane@example.com", "Plant room fans"}
                Assert.Contains(value, text)
            Next
            File.Delete(pdf)

            ' Image File, from the same drop-down, draws the page into a PNG at 96 dpi (A4 landscape:
            ' 842 x 595 points, so 1123 x 794 pixels).
            Dim png As String = Path.ChangeExtension(pdf, ".png")
            modals = New Program.Modals
            modals.Files.Enqueue(png)
            modals.Run(Sub() preview.chkImage.PerformClick())
            Using image As System.Drawing.Image = System.Drawing.Image.FromFile(png)
                Assert.Equal(New System.Drawing.Size(1123, 794), image.Size)
            End Using
            File.Delete(png)

            ' The other formats of the drop-down are not offered, and say so.
            modals = New Program.Modals
            modals.Run(Sub() preview.chkXLS.PerformClick())
            Assert.Contains("is not offered in this build", Assert.Single(modals.Messages))
        End Using
    End Sub

    ''' <summary>A BDB fan selected as the centrifugal screen asks for it: 2.5 m³/s at 700 Pa, belt drive.</summary>
    Private Shared Function SelectedFan() As RALVOTROFan
        Dim info As New RALVOTROSelectionInformation
        info.Volume = 2.5
        info.Pressure = 700
        info.FanGroups = New ArrayList({"BDB"})
        info.Construction = "SingleScroll"
        info.DriveType = Constants.DriveType.Belt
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
        Return fans.First()
    End Function

    ''' <summary>The text of a PDF file, read by pdftotext (Debian package poppler-utils).</summary>
    Private Shared Function PdfText(ByVal file As String) As String
        Dim start As New ProcessStartInfo("pdftotext", """" & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(start)
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

End Class
