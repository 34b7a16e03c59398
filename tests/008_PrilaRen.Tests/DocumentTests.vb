Imports System.Diagnostics
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports Xunit

''' <summary>
''' The documents of Form_Spec and Form_FanGrid (PDF through the PDF library stand-in), the result
''' list's Excel export and the test-data import (Excel stand-in), over a fresh copy of the shipped
''' sample collection. Each written file is read back: PDF text and images with poppler-utils,
''' workbooks with NPOI.
''' </summary>
Public Class DocumentTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own temporary folder (a GUID in "N" form, with no dashes), so runs
    ''' never share the database copy; Dispose deletes it recursively.
    ''' </summary>
    Private ReadOnly m_Dir As String = Path.Combine(Path.GetTempPath(), "PrilaRenDoc" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Collects error text from SET_DBPATHNAME; 4000 is only the builder's starting capacity.
    ''' </summary>
    Private ReadOnly m_Err As New StringBuilder(4000)
    ''' <summary>
    ''' The texts of the message boxes the timer closed, in the order they appeared; they become
    ''' assertion messages, and the last one is checked directly.
    ''' </summary>
    Private ReadOnly m_Messages As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, also inside the message loop of a modal
    ''' dialog; that is how dialogs opened by a PerformClick get answered while that click is still
    ''' running.
    ''' </summary>
    Private ReadOnly m_Answer As New Timer With {.Interval = 100}
    ''' <summary>What the dialogs that open are answered with, by dialog type.</summary>
    Private ReadOnly m_Answers As New Dictionary(Of Type, Action(Of Form))

    ''' <summary>
    ''' The timer starts before anything can open a dialog; the sample scripts are then copied, the
    ''' database is pointed at the copy (0 is success), types are loaded, and the language is set to
    ''' "EN", which the exported file names and the asserted texts depend on.
    ''' </summary>
    Public Sub New()
        ' Answers message boxes (noting their text) and the dialogs a test set an answer for.
        AddHandler m_Answer.Tick,
            Sub()
                ' The open forms are copied first, because closing a form changes
                ' Application.OpenForms during the loop.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    ' Message boxes are recognised by their type's name only.
                    If f.GetType().Name = "MessageBoxForm" Then
                        m_Messages.Add(ProgramTests.MessageText(f))
                        f.Close()
                    ElseIf f.Modal AndAlso m_Answers.ContainsKey(f.GetType()) Then
                        m_Answers(f.GetType())(f)
                    End If
                Next
            End Sub
        m_Answer.Start()
        ProgramTests.CopyScripts(m_Dir)
        Assert.Equal(0, Class_MZProduct.SET_DBPATHNAME(Path.Combine(m_Dir, "MZFan.db"), m_Err))
        LoadAllTypes()
        g_language = "EN"
    End Sub

    ''' <summary>
    ''' The timer stops first so it leaves later tests' forms alone; the version type reverts from
    ''' the "Admin" some tests set, and the database goes back to data\MZFan.db under the base
    ''' directory before the temporary folder is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_Answer.Stop()
        g_VerType = "Customer"
        Class_MZProduct.SET_DBPATHNAME(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "MZFan.db"), m_Err)
        Directory.Delete(m_Dir, True)
    End Sub

    ''' <summary>The product as Main's "ShowDetail" worker reads it for Form_Spec.</summary>
    Private Shared Function ProductData(ByVal Name As String) As Class_MZProduct.ProductAllData
        ' Both product queries must return more than 0 or the test fails showing msg; the EC pack
        ' data is read with its result unchecked.
        Dim data As New Class_MZProduct.ProductAllData
        Dim msg As String = ""
        Assert.True(g_MZFan.GetProductInfoByName(Name, data.ProductInfo, msg) > 0, msg)
        Assert.True(g_MZFan.GetProductTestInfoData(Name, data.ProductInfo.BaseInfo.ProductType, data.TestInfoData, msg) > 0, msg)
        g_MZFan.GetPackSpecData_EC(Name, data.ECPackSpecData)
        Return data
    End Function

    ''' <summary>Form_Spec's export of one document; returns the PDF's text and deletes the file.</summary>
    Private Function ExportFromSpec(ByVal Name As String, ByVal DocIndex As Integer, ByVal FileSuffix As String, ByRef ChartImages As Integer, Optional ByVal Boxes As Boolean = False) As String
        ' The form is shown so its controls exist; auto-open is turned off so no viewer is
        ' started, and the Finally closes the form even when the export throws.
        Dim spec As New Form_Spec(ProductData(Name))
        spec.Show()
        Try
            spec.CheckBox_AutoOpenFile.Checked = False
            spec.ComboBox_DocSelect.SelectedIndex = DocIndex
            spec.Button_ExportDoc.PerformClick()
        Finally
            spec.Close()
        End Try
        ' Exports land in SPecPDF under the startup path, named product + suffix + "_EN.pdf".
        Return ReadPdf(Path.Combine(Application.StartupPath, "SPecPDF", Name & FileSuffix & "_EN.pdf"), ChartImages, Boxes)
    End Function

    ''' <summary>A written PDF's text (with Boxes, each word with its place) and its count of chart images; the file is deleted.</summary>
    Private Function ReadPdf(ByVal Pdf As String, ByRef ChartImages As Integer, Optional ByVal Boxes As Boolean = False) As String
        ' If the file is missing, the failure shows every message box text seen so far, which
        ' usually tells why the export refused.
        Assert.True(File.Exists(Pdf), String.Join(vbLf, m_Messages))
        Try
            ' The charts are the images wider than 200 pixels (photos and logos are smaller).
            ChartImages = Poppler("pdfimages -list", Pdf).Split(CChar(vbLf)).Skip(2).
                Count(Function(l) l.Trim <> "" AndAlso CInt(l.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(3)) > 200)
            ' "-" sends the text to standard output; -bbox gives HTML with each word's xMin/yMin
            ' box, and -layout keeps a label and its value on one line.
            Return Poppler(If(Boxes, "pdftotext -bbox", "pdftotext -layout"), Pdf, "-")
        Finally
            ' The PDF is deleted even when an assertion fails, so a later export never finds a
            ' stale file.
            File.Delete(Pdf)
        End Try
    End Function

    ''' <summary>
    ''' The first word is the tool and the rest becomes its arguments, followed by the quoted PDF
    ''' and the output. For ("pdftotext -layout", p, "-") this runs pdftotext with ` -layout "p" -`.
    ''' Output is read to the end before WaitForExit so a full pipe cannot stall the tool; the tools
    ''' must be on the PATH.
    ''' </summary>
    Private Shared Function Poppler(ByVal Command As String, ByVal Pdf As String, Optional ByVal Output As String = "") As String
        Dim tool As String = Command.Split(" "c)(0)
        Dim p As Process = Process.Start(New ProcessStartInfo(tool, Command.Substring(tool.Length) & " """ & Pdf & """ " & Output) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    <Fact>
    Public Sub CompactSpecCarriesTheCustomerTypeNameAndTheCharts()
        ' With the Admin version type, the export asks for a type name; the registered answer
        ' types one and confirms.
        g_VerType = "Admin"
        m_Answers(GetType(Dialog_TypeSet)) = Sub(f)
                                                 Dim d As Dialog_TypeSet = CType(f, Dialog_TypeSet)
                                                 d.TextBox_TypeName.Text = "Customer X-1"
                                                 d.OK_Button.PerformClick()
                                             End Sub
        Dim charts As Integer
        Dim text As String = ExportFromSpec("NVP-400-EC", 0, "_SingleSpec", charts)
        Assert.Contains("Customer X-1", text)
        Assert.Contains("NVP-400-EC", text)
        Assert.Contains("Power input:520 W", text)
        Assert.Contains("Speed:2450 r/min", text)
        ' Three images wider than 200 pixels, i.e. three charts.
        Assert.Equal(3, charts)
    End Sub

    <Fact>
    Public Sub StandardSpecHoldsTheProductValuesOnNumberedPages()
        Dim charts As Integer
        Dim text As String = ExportFromSpec("NVA-350-4E", 1, "_Spec", charts)
        Assert.Contains("Model:NVA-350-4E", text)
        Assert.Contains("150 W", text)
        ' The page footer reads "Page:" with the page number and the total.
        Assert.Matches("Page:1/\d", text)
        Assert.Equal(3, charts)
    End Sub

    <Fact>
    Public Sub StandardSpecParagraphsWithMarksComeOutWhole()
        Dim charts As Integer
        ' Whitespace is collapsed on both sides, so line breaks from the layout don't stop a whole
        ' paragraph from matching its language-table text.
        Dim text As String = Regex.Replace(ExportFromSpec("NVA-350-4E", 1, "_Spec", charts), "\s+", " ")
        For Each key As String In {"0388", "0397"}
            Assert.Contains(Regex.Replace(Class_LanguageString.LangConv("Class_SPecPDF", key, ""), "\s+", " "), text)
        Next
    End Sub

    <Fact>
    Public Sub CustomisedSpecTakesTheEditedTextAndLeavesOutUnticked()
        g_VerType = "Admin"
        ' Order matters: the preview loads the intro, the edit replaces it, Save keeps it, and
        ' only then is Yes clicked; unticking performance drops the charts.
        m_Answers(GetType(Form_ExportDoc)) = Sub(f)
                                                 Dim d As Form_ExportDoc = CType(f, Form_ExportDoc)
                                                 d.Button_Preview_intro.PerformClick()
                                                 d.RichTextBox_Preview.Text = "Edited introduction for the customer"
                                                 d.Button_Save.PerformClick()
                                                 d.CheckBox_Performance.Checked = False
                                                 d.Button_Yes.PerformClick()
                                             End Sub
        Dim charts As Integer
        Dim text As String = ExportFromSpec("NVP-400-EC", 2, "_Spec", charts)
        Assert.Contains("Edited introduction for the customer", text)
        Assert.Equal(0, charts)
    End Sub

    <Fact>
    Public Sub IntroAfterTheChangeRecordStartsHighOnTheNextPage()
        g_VerType = "Admin"
        m_Answers(GetType(Form_ExportDoc)) = Sub(f)
                                                 Dim d As Form_ExportDoc = CType(f, Form_ExportDoc)
                                                 d.Button_Preview_intro.PerformClick()
                                                 d.RichTextBox_Preview.Text = "IntroMark"
                                                 d.Button_Save.PerformClick()
                                                 d.CheckBox_ChangeRecord.Checked = True
                                                 d.CheckBox_Photo.Checked = False
                                                 d.Button_Yes.PerformClick()
                                             End Sub
        Dim charts As Integer
        ' Boxes mode, so the word's position on the page can be read.
        Dim boxes As String = ExportFromSpec("NVP-400-EC", 2, "_Spec", charts, True)
        ' The change record fills page 1 down to about 575; the intro goes on page 2 below the manufacture block (180 high).
        Dim top As Double = CDbl(Regex.Match(boxes, "yMin=""([\d.]+)""[^>]*>IntroMark<").Groups(1).Value)
        Assert.InRange(top, 120, 400)
    End Sub

    <Fact>
    Public Sub ECPackSpecIsWrittenFromTheDialogsValuesAndStored()
        g_VerType = "Admin"
        ' The values typed here must reach both the PDF and the stored pack data.
        m_Answers(GetType(Dialog_ECSpecforPack)) = Sub(f)
                                                       Dim d As Dialog_ECSpecforPack = CType(f, Dialog_ECSpecforPack)
                                                       d.TextBox_MaxCurrent.Text = "2.6 A"
                                                       d.TextBox_MaxPower.Text = "560 W"
                                                       d.TextBox_MaxSpeed.Text = "2500 r/min"
                                                       d.OK_Button.PerformClick()
                                                   End Sub
        Dim charts As Integer
        Dim text As String = ExportFromSpec("NVP-400-EC", 3, "_ECPackSpec", charts)
        Assert.Contains("2.6 A", text)
        Assert.Contains("2500 r/min", text)
        Assert.Equal(1, charts)
        Dim stored As New Class_MZProduct.PackSpecData_EC
        g_MZFan.GetPackSpecData_EC("NVP-400-EC", stored)
        ' The power is stored without its unit: "560 W" is kept as "560".
        Assert.Equal("560", stored.MaxPower)
        Assert.DoesNotContain("231 VAC", text)
        ' A second export that changes only the nameplate voltage shows it.
        m_Answers(GetType(Dialog_ECSpecforPack)) = Sub(f)
                                                       Dim d As Dialog_ECSpecforPack = CType(f, Dialog_ECSpecforPack)
                                                       d.TextBox_Nvoltage.Text = "231 VAC"
                                                       d.OK_Button.PerformClick()
                                                   End Sub
        Assert.Contains("231 VAC", ExportFromSpec("NVP-400-EC", 3, "_ECPackSpec", charts))
        ' The pack spec is refused for other motors.
        Dim ac As New Form_Spec(ProductData("NVA-350-4E"))
        ac.Show()
        ac.ComboBox_DocSelect.SelectedIndex = 3
        ac.Button_ExportDoc.PerformClick()
        ac.Close()
        Assert.Contains("This specification is only for EC.", m_Messages.Last())
    End Sub

    <Fact>
    Public Sub TestReportListsTheTestPoints()
        g_VerType = "Admin"
        Dim charts As Integer
        Dim text As String = ExportFromSpec("NVP-400-EC", 4, "_TestReport", charts)
        Assert.Contains("NVP-400-EC", text)
        Assert.Equal(3, charts)
    End Sub

    <Fact>
    Public Sub FanGridSheetHoldsTheGridAndItsCharts()
        ' Starts the program's main window; the FanGrid menu then opens the grid form, reached
        ' through g_FanGrid.
        ProgramTests.Start()
        Global.PrilaRen.My.MyProject.Forms.FanSelMain.MenuItem_FanGrid.PerformClick()
        Dim grid As Form_FanGrid = g_FanGrid
        grid.CheckBox_SpaceLimit.Checked = True
        grid.TextBox_Width.Text = "3000"
        grid.TextBox_Height.Text = "3000"
        ' DGV_DPSet takes (column, row): columns 1–3 are air flow, static pressure and hours, and
        ' row 0 is the first duty point.
        grid.DGV_DPSet(1, 0).Value = "8000"
        grid.DGV_DPSet(2, 0).Value = "300"
        grid.DGV_DPSet(3, 0).Value = "4000"
        grid.Button_Start.PerformClick()
        ' The sizing runs on a BackgroundWorker; DoEvents lets its completion run on the UI
        ' thread, and the loop stops once results exist or after 30 s.
        Dim until As DateTime = DateTime.Now.AddSeconds(30)
        Do While (grid.BGW_GridCalc.IsBusy OrElse grid.ListView_Result.Items.Count = 0) AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Application.DoEvents()
        Assert.Equal("NVP-400-EC", grid.ListView_Result.Items(0).SubItems(1).Text)
        ' Export works on the selected result row, so one is selected and the selection event is
        ' let through.
        grid.ListView_Result.Items(0).Selected = True
        Application.DoEvents()
        Try
            grid.Button_Export.PerformClick()
        Catch ex As ComponentModel.Win32Exception
            ' The export opens the PDF afterwards; this machine has no program for that.
        End Try
        ' Switching back to fan selection leaves the main window the way other tests expect it.
        Global.PrilaRen.My.MyProject.Forms.FanSelMain.MenuItem_FanSel.PerformClick()
        Dim charts As Integer
        ' The grid's file name is built from the unit count, model, air flow and pressure.
        Dim text As String = ReadPdf(Path.Combine(Application.StartupPath, "SPecPDF", "Grid3_NVP-400-EC8000m3h_300Pa_EN.pdf"), charts)
        Assert.Matches("Fan total number.*3 \| \(2,1\)", text)
        Assert.Matches("Install space of FanGrid.*3000×3000 mm", text)
        Assert.Matches("Rated input power\s+W\s+520", text)
        Assert.True(charts >= 4, charts & " charts")
    End Sub

    <Fact>
    Public Sub ResultListIsExportedToAWorkbook()
        ' The second item has only two subitems, so its Power cell is exported empty; LastRowNum 2
        ' means a header row plus two items, counted from 0.
        Dim lv As New ListView
        lv.Columns.Add("No.")
        lv.Columns.Add("Model")
        lv.Columns.Add("Power")
        lv.Items.Add("1").SubItems.AddRange({"NVA-300-4E", "85"})
        lv.Items.Add("2").SubItems.Add("NVP-400-EC")
        Dim xls As String = Path.Combine(m_Dir, "result.xls")
        Assert.True(Class_Function.ListViewtoExcel(lv, xls), String.Join(vbLf, m_Messages))
        Using fs As New FileStream(xls, FileMode.Open, FileAccess.Read)
            Dim sheet As ISheet = New HSSFWorkbook(fs).GetSheetAt(0)
            Assert.Equal("Model", sheet.GetRow(0).GetCell(1).StringCellValue)
            Assert.Equal("NVA-300-4E", sheet.GetRow(1).GetCell(1).StringCellValue)
            ' ToString is used because the cell may hold the number or the text "85".
            Assert.Equal("85", sheet.GetRow(1).GetCell(2).ToString())
            Assert.Equal("", sheet.GetRow(2).GetCell(2).ToString())
            Assert.Equal(2, sheet.LastRowNum)
        End Using
    End Sub

    ''' <summary>A test-data workbook in the fixed layout ReadExcel reads.</summary>
    Private Sub WriteTestWorkbook(ByVal FileName As String, ByVal Product As String, ByVal TestNo As String, ByVal Rows As Integer)
        ' cell takes 1-based row and column, like sheet addresses, and converts them to NPOI's
        ' 0-based ones; an existing row is reused so earlier cells on it survive. Strings are
        ' written as text, anything else as a Double.
        Dim book As New HSSFWorkbook
        Dim sheet As ISheet = book.CreateSheet("Sheet1")
        Dim cell = Sub(r As Integer, c As Integer, v As Object)
                       Dim row As IRow = If(sheet.GetRow(r - 1), sheet.CreateRow(r - 1))
                       If TypeOf v Is String Then row.CreateCell(c - 1).SetCellValue(CStr(v)) Else row.CreateCell(c - 1).SetCellValue(CDbl(v))
                   End Sub
        ' The header block sits at fixed cells in columns D, O, V and Y of rows 2–7, where
        ' ReadExcel looks.
        cell(2, 4, Product) : cell(2, 15, 230) : cell(2, 22, 2.5)
        cell(3, 15, 50) : cell(3, 22, 400)
        cell(4, 4, "2026-12-05") : cell(4, 22, 0.125) : cell(4, 25, 40)
        cell(5, 22, 21) : cell(6, 4, "Li") : cell(6, 22, 55) : cell(7, 22, 101.3)
        cell(7, 4, TestNo)
        For i As Integer = 0 To Rows - 1
            ' Data rows start at row 11. Row i has air flow 4000 − 1000·i in M and pressure 100 +
            ' 150·i in O, so i = 1 gives the 3000 and 250 asserted for TestData(1).
            cell(11 + i, 3, 230) : cell(11 + i, 5, 50) : cell(11 + i, 7, 2.1 + i * 0.1) : cell(11 + i, 9, 480 + i * 10)
            cell(11 + i, 11, 2450 - i * 20) : cell(11 + i, 13, 4000 - i * 1000) : cell(11 + i, 15, 100 + i * 150)
        Next
        ' FileMode.Create overwrites, so the second layout can reuse the same path.
        Using fs As New FileStream(FileName, FileMode.Create) : book.Write(fs) : End Using
    End Sub

    <Fact>
    Public Sub TestWorkbookIsReadAndAnotherLayoutRefused()
        Dim xls As String = Path.Combine(m_Dir, "test.xls")
        WriteTestWorkbook(xls, "NVP-400-EC", "2026-12-5-3", 3)
        Dim data As New Class_MZProduct.TestInfoData
        Assert.Equal(2, Class_Function.ReadExcel(xls, data))
        ' The ID joins the four parts of the test number, with the last three padded to two
        ' digits; each data row's ID appends its two-digit index.
        Assert.Equal("2026120503", data.TestInfo.TestID)
        Assert.Equal("NVP-400-EC", data.TestInfo.ProductName)
        Assert.Equal("10", data.TestInfo.Connection)
        Assert.Equal(3000, data.TestData(1).AirFlow)
        Assert.Equal(250, data.TestData(1).StPressure)
        Assert.Equal("202612050302", data.TestData(2).TestDataID)
        ' A test number that is not four numbers joined by "-" is another layout.
        WriteTestWorkbook(xls, "NVP-400-EC", "T-17", 3)
        ' Reusing the same file shows that a test number without four parts turns the read into
        ' -1.
        Assert.Equal(-1, Class_Function.ReadExcel(xls, data))
    End Sub

    <Fact>
    Public Sub FolderOfWorkbooksIsImportedInBatch()
        ' The sub folder checks that files below the chosen folder are found too. b.xls names a
        ' product that is not in the collection, and c.xls has a test number that is not four
        ' parts.
        Dim folder As String = Path.Combine(m_Dir, "tests")
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        WriteTestWorkbook(Path.Combine(folder, "a.xls"), "NVP-400-EC", "2026-12-5-3", 3)
        WriteTestWorkbook(Path.Combine(folder, "sub", "b.xls"), "NVX-999", "2026-12-5-4", 2)
        WriteTestWorkbook(Path.Combine(folder, "c.xls"), "NVP-400-EC", "none", 2)
        Dim bat As New Form_BatImport
        bat.Show()
        Try
            bat.TextBox_Path.Text = folder
            bat.Button_Start.PerformClick()
            ' Maps each file name to the status in the row's last column; two files with the same
            ' name would make ToDictionary throw.
            Dim rows = bat.ListView_Result.Items.Cast(Of ListViewItem)().ToDictionary(Function(i) Path.GetFileName(i.SubItems(1).Text), Function(i) i.SubItems(i.SubItems.Count - 1).Text)
            Assert.Equal("导入成功", rows("a.xls"))
            Assert.Equal("已忽略", rows("b.xls"))
            Assert.Equal("已忽略", rows("c.xls"))
            Assert.Contains("【总文件数：3】【有效文件数：2】【共导入数据数：1】", bat.Label_Stat.Text)
        Finally
            bat.Close()
        End Try
        Dim stored As New Class_MZProduct.TestInfo
        ' Only a.xls is stored; the sub folder's test ID is absent.
        Assert.True(g_MZFan.GetTestInfoByID("2026120503", stored, ""))
        Assert.Equal("Li", stored.Tester)
        Assert.False(g_MZFan.GetTestInfoByID("2026120504", stored, ""))
    End Sub
End Class
