Imports System.IO
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

''' <summary>
''' The print preview on the stand-in controls (stubs/DevExpress), beyond saving a PDF (PrintTests):
''' paging, zoom, the image export and the commands this build does not offer.
''' </summary>
Public Class StandInFormsTests

    <Fact>
    Public Sub PreviewPagesZoomsSavesAnImageAndSaysWhichCommandsItDoesNotOffer()
        Program.Start()
        ' Two summaries merged into one report, as the technical screen merges its sheets.
        Dim combined As New DevExpress.XtraReports.UI.XtraReport
        For Each name As String In {"Harbour Hall", "Mill Lane School"}
            Dim report As New rptSummary(New Project With {.Name = name, .QuoteNumber = "Q-1187"})
            report.PopulateProject()
            report.CreateDocument()
            combined.Pages.AddRange(report.Pages)
        Next

        Using preview As New frmPrintPreview
            preview.DocumentName = "Project Summary"
            preview.Report = combined
            preview.Show()
            Application.DoEvents()
            Assert.Equal("Page 1 of 2", preview.lblStatus.Caption)
            preview.btnNextPage.PerformClick()
            Assert.Equal("Page 2 of 2", preview.lblStatus.Caption)
            preview.btnZoomIn.PerformClick()
            Assert.Equal("125%", preview.lbl100.Caption)
            Assert.Equal("125%", preview.cmbZoom.EditValue)

            ' Image File, from the Save drop-down, draws both pages one under the other at 96 dpi:
            ' A4 landscape is 841.7 x 595.4 points, so 1123 x 1588 pixels for the two.
            Dim png As String = Path.Combine(Path.GetTempPath(), "summary-" & Guid.NewGuid().ToString("N") & ".png")
            Dim modals As New Program.Modals
            modals.Files.Enqueue(png)
            modals.Run(Sub() preview.chkImage.PerformClick())
            Using image As System.Drawing.Image = System.Drawing.Image.FromFile(png)
                Assert.Equal(New System.Drawing.Size(1123, 1588), image.Size)
            End Using
            File.Delete(png)

            ' An export format of the drop-down and sending by e-mail are not offered, and say so.
            modals = New Program.Modals
            modals.Run(Sub()
                           preview.chkXLS.PerformClick()
                           preview.btnEmail.PerformClick()
                       End Sub)
            Assert.Equal(2, modals.Messages.Count)
            Assert.All(modals.Messages, Sub(message) Assert.Contains("is not offered in this build", message))
        End Using
    End Sub

End Class
