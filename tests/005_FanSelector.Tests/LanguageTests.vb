Imports System.Xml.Linq
Imports Xunit

''' <summary>
''' Language export and import (J17), from behind the licence's Debug Mode gate: the export writes
''' every form's and report's texts as an XML Excel spreadsheet; a filled-in sheet imported puts
''' its texts in the lexicon.
''' </summary>
Public Class LanguageTests

    Private Shared ReadOnly ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"

    ''' <summary>An XML Excel spreadsheet with the given rows.</summary>
    Friend Shared Function Sheet(ByVal ParamArray Rows()() As String) As String
        Return New XDocument(New XElement(ss + "Workbook", New XElement(ss + "Worksheet", New XAttribute(ss + "Name", "Lexicon"),
            New XElement(ss + "Table", Rows.Select(Function(r) New XElement(ss + "Row", r.Select(Function(c) New XElement(ss + "Cell", New XElement(ss + "Data", New XAttribute(ss + "Type", "String"), c))))))))).ToString()
    End Function

    Private Shared Function ReadSheet(ByVal File As String) As List(Of String())
        Return XDocument.Load(File).Descendants(ss + "Row").Select(Function(r) r.Elements(ss + "Cell").Select(Function(c) c.Value).ToArray()).ToList()
    End Function

    <Fact>
    Public Sub ExportThenImportPutsTranslationsInTheLexicon()
        Dim configuration As frmConfiguration = ConfigurationTests.OpenConfiguration()
        ' Without a licence the debug group stays hidden: the test begins behind that gate.
        Assert.False(configuration.grpDebug.Visible)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "lexicon-" & Guid.NewGuid().ToString("N") & ".xml")
        Try
            Dim modals As New Program.Modals
            modals.Files.Enqueue(file)
            modals.Run(Sub() Program.Click(configuration.btnExportLanguages))
            Dim rows As List(Of String()) = ReadSheet(file)
            Assert.Equal({"fDesktopLabel", "fWord", "fEnglish", "fSpanish", "fGerman"}, rows(0))
            ' Form captions, bar items, labels, LangText fields and report texts, with their design texts.
            Dim byKey As Dictionary(Of String, String()) = rows.Skip(1).ToDictionary(Function(r) r(0))
            Assert.Equal("Northwind OEM Fan Selector", byKey("frmMain")(1))
            Assert.Equal("Version: {0} (Database: {1})", byKey("frmMain.lblVersion")(1))
            Assert.Equal("Garverel Duct Calculator is not installed, please install", byKey("frmMain.lblDuctCalculatorNotInstalled")(1))
            Assert.Equal("Import Licence File", byKey("frmLicenceKey.btnLicence")(1))
            Assert.Contains(byKey.Keys, Function(k) k.StartsWith("rptSummary."))
            ' An editor's text is its value, not a label: it is left out.
            Assert.DoesNotContain("frmConfiguration.txtAddress1", byKey.Keys)

            ' The sheet filled in for Spanish and imported.
            IO.File.WriteAllText(file, Sheet({"fDesktopLabel", "fWord", "fSpanish"},
                                             {"frmMain.lblVersion", "Version: {0} (Database: {1})", "Versión: {0} (Base de datos: {1})"},
                                             {"frmMain.btnProjects", "Projects", "Proyectos"}))
            modals.Files.Enqueue(file)
            modals.Run(Sub() Program.Click(configuration.btnImportLanguage))
            Program.Settings.Language = 2
            clsLanguageEngine.InitialiseLanguageEngine()
            Assert.Equal("Proyectos", clsLanguageEngine.Lang("frmMain.btnProjects", "Projects"))
            Assert.Equal("Versión: {0} (Base de datos: {1})", clsLanguageEngine.Lang("frmMain.lblVersion", "+|+"))
            ' The import kept the other languages' texts: English has none for it.
            Program.Settings.Language = 1
            clsLanguageEngine.InitialiseLanguageEngine()
            Assert.Equal("Projects", clsLanguageEngine.Lang("frmMain.btnProjects", "Projects"))
            Assert.Equal("Version: {0} (Database: {1})", clsLanguageEngine.Lang("frmMain.lblVersion", "+|+"))
        Finally
            Program.Settings.Language = 1
            clsLanguageEngine.InitialiseLanguageEngine()
            configuration.btnClose.PerformClick()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub ALanguageTextInAListShowsItsText()
        Using list As New ListBox()
            list.Items.Add(New LangText("lblFanType", "Fan"))
            Assert.Equal("Fan", list.GetItemText(list.Items(0)))
        End Using
    End Sub

End Class
