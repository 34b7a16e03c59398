Imports System.Diagnostics
Imports System.IO
Imports System.Text
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports Xunit

''' <summary>
''' The help menu's jobs (version history, about, the user guide and the naming-rule help files),
''' and the document jobs as a user reaches them from the main window: a spec sheet through
''' Form_Spec, the result list's export and the single test-data import of the maintenance screen.
''' The Admin-only screens are opened directly, behind the edition gate.
''' </summary>
Public Class MenuJobsTests
    Implements IDisposable

    Private ReadOnly m_Dir As String = Path.Combine(Path.GetTempPath(), "PrilaRenMenu" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Messages As New List(Of String)
    Private ReadOnly m_Answer As New Timer With {.Interval = 100}
    ''' <summary>What the dialogs that open are answered with, by the name of their type.</summary>
    Private ReadOnly m_Answers As New Dictionary(Of String, Action(Of Form))

    Public Sub New()
        ' Answers message boxes with OK (noting their text) and the dialogs a test set an answer for.
        AddHandler m_Answer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        m_Messages.Add(ProgramTests.MessageText(f))
                        f.Close()
                    ElseIf f.Modal AndAlso m_Answers.ContainsKey(f.GetType().Name) Then
                        Dim answer As Action(Of Form) = m_Answers(f.GetType().Name)
                        m_Answers.Remove(f.GetType().Name)
                        ' Posted, so that a dialog the answer opens is answered by the next tick.
                        f.BeginInvoke(answer, f)
                    End If
                Next
            End Sub
        m_Answer.Start()
        Directory.CreateDirectory(m_Dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Answer.Stop()
        Directory.Delete(m_Dir, True)
    End Sub

    Private Shared Function AllControls(ByVal Parent As Control) As List(Of Control)
        Dim all As New List(Of Control) From {Parent}
        For Each c As Control In Parent.Controls
            all.AddRange(AllControls(c))
        Next
        Return all
    End Function

    ''' <summary>Answers the next file dialog with FileName and its Open or Save button.</summary>
    Private Sub AnswerFileDialog(ByVal FileName As String)
        m_Answers("DialogForm") =
            Sub(f)
                Dim all As List(Of Control) = AllControls(f)
                all.OfType(Of ComboBox)().First(Function(b) b.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                all.OfType(Of Button)().First(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
            End Sub
    End Sub

    ''' <summary>What the system says of a file that is not there (ERROR_FILE_NOT_FOUND).</summary>
    Private Shared ReadOnly FileNotFound As String = New ComponentModel.Win32Exception(2).Message

    Private Shared ReadOnly Property MainMenu As FanSelMain
        Get
            Return Global.PrilaRen.My.MyProject.Forms.FanSelMain
        End Get
    End Property

    ''' <summary>A name search typed into the main window; returns the models listed.</summary>
    Private Shared Function NameSearch(ByVal Name As String) As List(Of String)
        ProgramTests.Start()
        g_MainWin.TextBox_ProductName.Text = ""
        g_MainWin.TextBox_ProductName.Text = Name
        Return ProgramTests.Query(g_MainWin.Button_NameSearch)
    End Function

    <Fact>
    Public Sub HistoryShowsTheProgramAndCollectionVersions()
        ProgramTests.Start()
        ' Help > History belongs to the Admin and Company editions.
        Assert.False(MainMenu.MenuItem_History.Available)
        Dim history As New Form_History
        history.Show()
        Try
            Dim text As String = history.RichTextBox_History.Text
            Assert.Contains("DLL version:26121501", text)
            Assert.Matches("Product collection file:.*MZFan\.db", text)
            Assert.Contains("Collection serial number:DB-2026-12-01", text)
            Assert.Contains("Version change list:", text)
        Finally
            history.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheSalesNote()
        ProgramTests.Start()
        Dim shown As String = Nothing
        m_Answers("AboutBox") = Sub(f)
                                    shown = f.Text & vbLf & String.Join(vbLf, AllControls(f).OfType(Of Label)().Select(Function(l) l.Text))
                                    AllControls(f).OfType(Of Button)().Single().PerformClick()
                                End Sub
        MainMenu.MenuItem_About.PerformClick()
        Assert.StartsWith("About" & vbLf, shown)
        Assert.Matches("Version \d+\.\d+\.\d+\.\d+", shown)
        Assert.Contains("Please consult our sales.", shown)
        Assert.Contains("Mail:info@fans.example", shown)
    End Sub

    <Fact>
    Public Sub UserGuideMissingIsReported()
        ProgramTests.Start()
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "help", "UserGuideC_EN.chm")))
        MainMenu.MenuItem_Help.PerformClick()
        Assert.Equal({FileNotFound}, m_Messages)
    End Sub

    <Fact>
    Public Sub NamingRuleHelpMissingIsReported()
        ProgramTests.Start()
        ' The generator belongs to the Admin and Company editions.
        Assert.False(MainMenu.MenuItem_ProductName_Generate.Available)
        Dim gen As New Form_ProductName_Generate
        gen.Show()
        Try
            gen.Button_ViewRuler.PerformClick()
        Finally
            gen.Close()
        End Try
        Assert.Equal({FileNotFound}, m_Messages)
    End Sub

    <Fact>
    Public Sub SpecFoundByNameIsExportedFromItsDetailView()
        Assert.Equal({"NVA-350-4E"}, NameSearch("NVA-350"))
        g_MainWin.ListView_result.Items(0).Selected = True
        Application.DoEvents()
        g_MainWin.Button_Detail.PerformClick()
        ProgramTests.Pump(Function() Application.OpenForms.OfType(Of Form_Spec)().Any())
        Dim spec As Form_Spec = Application.OpenForms.OfType(Of Form_Spec)().First()
        Dim pdf As String = Path.Combine(Application.StartupPath, "SPecPDF", "NVA-350-4E_SingleSpec_EN.pdf")
        Try
            ' The customer edition's compact spec asks no type name.
            spec.ComboBox_DocSelect.SelectedIndex = 0
            spec.Button_ExportDoc.PerformClick()
        Finally
            spec.Close()
        End Try
        Assert.True(File.Exists(pdf), String.Join(vbLf, m_Messages))
        Try
            Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.Contains("NVA-350-4E", text)
            Assert.Contains("Power input:150 W", text)
            Assert.Contains("Speed:1380 r/min", text)
        Finally
            File.Delete(pdf)
        End Try
    End Sub

    <Fact>
    Public Sub ResultListIsExportedFromTheMainWindow()
        ' An empty list is refused before the save dialog.
        Assert.Empty(NameSearch("NO-SUCH-FAN"))
        g_MainWin.Button_Export.PerformClick()
        Assert.Equal({Class_LanguageString.LangConv("Main", "0135")}, m_Messages)
        Dim shown As List(Of String) = NameSearch("NVA-3")
        Assert.Equal(3, shown.Count)
        Dim xls As String = Path.Combine(m_Dir, "result.xls")
        AnswerFileDialog(xls)
        g_MainWin.Button_Export.PerformClick()
        Using fs As New FileStream(xls, FileMode.Open, FileAccess.Read)
            Dim sheet As ISheet = New HSSFWorkbook(fs).GetSheetAt(0)
            Assert.Equal(g_MainWin.ListView_result.Columns(1).Text.Trim, sheet.GetRow(0).GetCell(1).StringCellValue)
            Assert.Equal(shown, Enumerable.Range(1, 3).Select(Function(r) sheet.GetRow(r).GetCell(1).StringCellValue))
            Assert.Equal(3, sheet.LastRowNum)
        End Using
    End Sub

    <Fact>
    Public Sub DllBenchSizesFanGridsAsTheFanGridScreenDoes()
        ProgramTests.Start()
        Dim t As New Form_DLLTEST
        t.Show()
        Dim ask = Function(Request As String) As String
                      t.RichTextBox_INPUT_FanGrid.Text = Request
                      t.Button_CALC_FANGRID.PerformClick()
                      Return t.RichTextBox_RCODE_FanGrid.Text
                  End Function
        Try
            t.TabControl_DLLTest.SelectedTab = CType(t.Button_CALC_FANGRID.Parent, TabPage)
            ' FanGridTests' duty point, 8000 m³/h at 300 Pa for 4000 h at 1.2 kg/m³, no redundancy,
            ' no space limit, 1.6 × impeller apart, filtered to the models holding "450".
            Dim rest As String = String.Join(";", Enumerable.Repeat("0", 19)) & ";450;0;1.6;1.2;0;20;0"
            Assert.Equal("1", ask("8000;300;4000;" & rest))
            Dim record() As String = t.RichTextBox_OUT1_FanGrid.Text.Split("{"c, "["c, "]"c, "}"c)
            Dim fan() As String = record(1).Split(";"c), op() As String = record(2).Split("#"c)
            ' As the screen shows it: NVP-450-EC × 2, 5669 kWh, 720 × 720 mm cells one above the
            ' other in 720 × 1440 mm; 1417 W, 47.04 % and SFP 0.638 at the duty point.
            Assert.Equal({"NVP-450-EC", "2", "5669"}, fan.Skip(1).Take(3))
            Assert.Equal({"720", "1440"}, fan.Skip(9).Take(2))
            Assert.Equal({"720", "720", "450", "2", "1"}, fan.Skip(14))
            Assert.Equal({"8000", "300", "4000"}, op.Take(3))
            Assert.Equal({"1417", "47.04", "0.638"}, {op(6), op(9), op(11)})
            Assert.Equal(22, op.Length)
            ' No duty point has all three values.
            Assert.Equal("-1", ask("8000;300;0;" & rest))
            Assert.Equal(Class_LanguageString.LangConv("Form_FanGrid", "2469", ""), t.RichTextBox_ERR_FanGrid.Text)
        Finally
            t.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SingleImportRefusesAWorkbookOfAnotherLayout()
        ProgramTests.Start()
        Dim xls As String = Path.Combine(m_Dir, "other.xls")
        Dim book As New HSSFWorkbook
        book.CreateSheet("Sheet1").CreateRow(0).CreateCell(0).SetCellValue("Price list")
        Using fs As New FileStream(xls, FileMode.Create) : book.Write(fs) : End Using
        Dim testId As String = Nothing
        m_Answers("Form_import") = Sub(f)
                                       Dim import As Form_import = CType(f, Form_import)
                                       AnswerFileDialog(xls)
                                       import.Button_Import.PerformClick()
                                       testId = import.TextBox_TestID.Text
                                       import.Button_Close.PerformClick()
                                   End Sub
        ' Settings > DB maintain belongs to the Admin edition.
        Assert.False(MainMenu.MenuItem_DBMaintain.Available)
        Dim maintain As New Form_Maintain
        maintain.Show()
        Try
            maintain.Button_ImportTestData.PerformClick()
        Finally
            maintain.Close()
        End Try
        Assert.Equal({Class_LanguageString.LangConv("Form_import", "1614")}, m_Messages)
        Assert.Equal("", testId)
    End Sub
End Class
