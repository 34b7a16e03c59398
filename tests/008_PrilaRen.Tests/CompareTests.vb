Imports System.Drawing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting
Imports Xunit

''' <summary>
''' The fan comparison as a user reaches it from the fan selection window: result rows
''' put on the compare list through the result list's context menu, Button_Compare opening
''' Form_FanCompare, its display options and its saved pictures, checked on what was drawn.
''' </summary>
Public Class CompareTests
    Implements IDisposable

    Private ReadOnly m_Messages As New List(Of String)
    Private WithEvents m_Answer As New Timer With {.Interval = 100}
    Private ReadOnly m_Tab As TabPage
    Private m_Dir As String

    Public Sub New()
        ProgramTests.Start()
        m_Tab = g_MainWin.TabControl_Condition.SelectedTab
        m_Answer.Start()
    End Sub

    ''' <summary>Empties the compare list with its button and gives the window its tab back.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_Answer.Stop()
        g_MainWin.TabControl_Condition.SelectTab(g_MainWin.TabPage_Compare)
        g_MainWin.Button_ClearList.PerformClick()
        g_MainWin.TabControl_Condition.SelectTab(m_Tab)
        If m_Dir Is Nothing Then Return
        Class_MZProduct.SET_DBPATHNAME(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "MZFan.db"), New StringBuilder(4000))
        Directory.Delete(m_Dir, True)
    End Sub

    ''' <summary>Closes message boxes (keeping their text) and answers the colour dialog with OK.</summary>
    Private Sub m_Answer_Tick(sender As Object, e As EventArgs) Handles m_Answer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                m_Messages.Add(ProgramTests.MessageText(f))
                f.Close()
            ElseIf f.Modal AndAlso TypeOf f IsNot Startup Then
                Dim ok As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK")
                If ok IsNot Nothing Then ok.PerformClick()
            End If
        Next
    End Sub

    Private Shared Sub RightClick(ByVal List As ListView, ByVal Row As ListViewItem)
        List.SelectedItems.Clear()
        Row.Selected = True
        Dim at As Point = Row.Bounds.Location + New Size(5, 5)
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(List, {New MouseEventArgs(MouseButtons.Right, 1, at.X, at.Y, 0)})
    End Sub

    ''' <summary>Searches by name and puts the rows named on the compare list one by one, each by a
    ''' right click on its row and the context menu's Compare, as a user does.</summary>
    Private Shared Sub AddToCompare(ByVal Search As String, ByVal ParamArray Models() As String)
        g_MainWin.TextBox_ProductName.Text = ""
        g_MainWin.TextBox_ProductName.Text = Search
        ProgramTests.Query(g_MainWin.Button_NameSearch)
        For Each m As String In Models
            RightClick(g_MainWin.ListView_result, g_MainWin.ListView_result.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = m))
            g_MainWin.ToolStripMenuItem_Compare.PerformClick()
            g_MainWin.ContextMenuStrip_ListViewResult.Close()
        Next
    End Sub

    ''' <summary>Clicks Compare and waits for the comparison it opens.</summary>
    Private Shared Function Compare() As Form_FanCompare
        Dim before As Integer = Application.OpenForms.OfType(Of Form_FanCompare)().Count()
        g_MainWin.Button_Compare.PerformClick()
        ProgramTests.Pump(Function() Not g_MainWin.BGW_ReadData.IsBusy AndAlso Application.OpenForms.OfType(Of Form_FanCompare)().Count() > before)
        Dim settle As DateTime = DateTime.Now.AddMilliseconds(300)
        ProgramTests.Pump(Function() DateTime.Now > settle)
        Return Application.OpenForms.OfType(Of Form_FanCompare)().Last()
    End Function

    Private Shared Function Points(ByVal s As Series) As String
        Return String.Join(" ", s.Points.Select(Function(p) p.XValue & ";" & p.YValues(0)))
    End Function

    Private Shared Function Range(ByVal a As Axis) As Double()
        Return {a.Minimum, a.Maximum}
    End Function

    <Fact>
    Public Sub CompareDrawsTheChosenFansOverEachOther()
        AddToCompare("NVA-3", "NVA-300-4E", "NVA-350-4E")
        Assert.Equal({"NVA-300-4E", "NVA-350-4E"}, g_MainWin.ListView_CompareSelect.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        ' The list row carries the result row's voltage to mass, under its own headers.
        Assert.Equal({"NVA-350-4E", "230", "50", "150", "0.68", "3400", "1380", "62", "-25~+60", "4.6"},
                     g_MainWin.ListView_CompareSelect.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(i) i.Text))
        Dim cmp As Form_FanCompare = Compare()
        Try
            ' One series per fan test through its measured points, the fans told apart by colour.
            Dim first As Series = cmp.Chart_AirFlow.Series("AirFlowNVA-300-4E2026111501")
            Dim second As Series = cmp.Chart_AirFlow.Series("AirFlowNVA-350-4E2026111502")
            Assert.Equal("0;120 500;110 1000;95 1500;70 1900;40 2150;0", Points(first))
            Assert.Equal("0;160 800;145 1600;120 2400;85 3000;45 3400;0", Points(second))
            Assert.Equal({Color.Red, Color.Blue}, {first.Color, second.Color})
            Assert.Equal("(NVA-350-4E) 230V 50Hz", second.LegendText)
            Assert.Equal("0;117 800;127 1600;135 2400;141 3000;145 3400;147", Points(cmp.Chart_Power.Series("PowerNVA-350-4E2026111502")))
            ' Static efficiency at 1600 m³/h: 1600/3600 m³/s × 120 Pa / 135 W = 39.51 %.
            Assert.Equal(39.51, cmp.Chart_Eff.Series("Eff_SNVA-350-4E2026111502").Points(2).YValues(0), 2)
            ' The axes widen to the larger fan: 3400 m³/h → 3500, 160 Pa → 170; in imperial units
            ' 3500 × 0.589 = 2061.5 → 2062 CFM and 170 × 0.004 = 0.68 in.wg.
            Dim area As ChartArea = cmp.Chart_AirFlow.ChartAreas(0)
            Assert.Equal({0.0, 3500.0}, Range(area.AxisX))
            Assert.Equal({0.0, 170.0}, Range(area.AxisY))
            Assert.Equal({0.0, 2062.0}, Range(area.AxisX2))
            Assert.Equal(0.68, area.AxisY2.Maximum, 6)
            ' Power: 147 W → 150; efficiency: its fixed 99 % → 100.
            Assert.Equal({0.0, 150.0}, Range(cmp.Chart_Power.ChartAreas(0).AxisY))
            Assert.Equal({0.0, 100.0}, Range(cmp.Chart_Eff.ChartAreas(0).AxisY))
            ' A drawing tab per fan, each showing the fan's drawing.
            Assert.Equal({"NVA-300-4E", "NVA-350-4E"}, cmp.TabControl_Drawing.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text))
            Assert.All(cmp.TabControl_Drawing.TabPages.Cast(Of TabPage)(), Sub(t) Assert.NotNull(t.Controls.OfType(Of PictureBox)().Single().Image))
        Finally
            cmp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DisplayOptionsSetGridsLabelsAndLegends()
        AddToCompare("NVA-3", "NVA-300-4E", "NVA-350-4E")
        Dim cmp As Form_FanCompare = Compare()
        Try
            Dim area As ChartArea = cmp.Chart_AirFlow.ChartAreas(0)
            Dim legend As Legend = cmp.Chart_AirFlow.Legends(0)
            ' Opened with the major grid on and the legend inside the plot.
            Assert.True(area.AxisX.MajorGrid.Enabled AndAlso area.AxisY.MajorGrid.Enabled)
            Assert.Equal("AirFlow", legend.DockedToChartArea)
            cmp.CheckBox_MajorGrid.Checked = False
            cmp.CheckBox_MinorGrid.Checked = True
            Assert.False(area.AxisX.MajorGrid.Enabled OrElse area.AxisY.MajorGrid.Enabled)
            Assert.True(area.AxisX.MinorGrid.Enabled AndAlso area.AxisY.MinorGrid.Enabled)
            cmp.CheckBox_Data.Checked = True
            Assert.All(cmp.Chart_AirFlow.Series, Sub(s) Assert.Equal("#VALX m³/h@#VALY Pa", s.Label))
            cmp.CheckBox_Data.Checked = False
            Assert.All(cmp.Chart_AirFlow.Series, Sub(s) Assert.Equal("", s.Label))
            Assert.False(cmp.Chart_Power.Legends(0).Enabled)
            cmp.CheckBox_Power_EFFLengend.Checked = True
            Assert.True(cmp.Chart_Power.Legends(0).Enabled AndAlso cmp.Chart_Eff.Legends(0).Enabled)
            cmp.RadioButton_Top.Checked = True
            Assert.Equal(Docking.Top, legend.Docking)
            Assert.Equal(LegendStyle.Row, legend.LegendStyle)
            Assert.Equal("", legend.DockedToChartArea)
            cmp.RadioButton_None.Checked = True
            Assert.False(legend.Enabled)
            cmp.RadioButton_Left.Checked = True
            Assert.True(legend.Enabled)
            Assert.Equal(Docking.Left, legend.Docking)
        Finally
            cmp.Close()
        End Try
    End Sub

    ''' <summary>The pixels of a saved picture in Target's colour.</summary>
    Private Shared Function Count(ByVal Picture As Bitmap, ByVal Target As Color) As Integer
        Dim n As Integer = 0
        For x As Integer = 0 To Picture.Width - 1
            For y As Integer = 0 To Picture.Height - 1
                If Picture.GetPixel(x, y).ToArgb() = Target.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub PicturesAreSavedWithTheBackgroundChosen()
        AddToCompare("NVA-3", "NVA-300-4E", "NVA-350-4E")
        Dim cmp As Form_FanCompare = Compare()
        Dim dir As String = Path.Combine(Application.StartupPath, "SavePic")
        Try
            ' The colour dialog answered with OK keeps its colour, black.
            cmp.Button_SetBackColor.PerformClick()
            Assert.Equal(Color.Black.ToArgb(), cmp.Chart_AirFlow.BackColor.ToArgb())
            Dim names As String() = {"AirFlow", "Power", "Eff"}.Select(Function(n) Path.Combine(dir, "NVA-300-4E_Compare_" & n & ".png")).ToArray()
            For Each f As String In names.Concat({Path.ChangeExtension(names(2), ".emf")})
                File.Delete(f)
            Next
            cmp.RadioButton_PNG.Checked = True
            cmp.Button_SaveImg.PerformClick()
            Assert.Contains("NVA-300-4E_Compare_Eff.png", m_Messages.Last())
            Using air As New Bitmap(names(0)), power As New Bitmap(names(1))
                Assert.Equal(Imaging.ImageFormat.Png.Guid, air.RawFormat.Guid)
                Assert.Equal(cmp.Chart_AirFlow.Size, air.Size)
                ' Both fans' curves are in the picture, on the background chosen for it alone.
                Assert.True(Count(air, Color.Red) > 20 AndAlso Count(air, Color.Blue) > 20)
                Assert.Equal(Color.Black.ToArgb(), air.GetPixel(1, 1).ToArgb())
                Assert.Equal(Color.White.ToArgb(), power.GetPixel(1, 1).ToArgb())
            End Using
            Assert.True(File.Exists(names(2)))
            ' EMF, the default, is written as PNG under its own name (Mono writes no EMF).
            cmp.RadioButton_EMF.Checked = True
            cmp.Button_SaveImg.PerformClick()
            Using eff As Image = Image.FromFile(Path.Combine(dir, "NVA-300-4E_Compare_Eff.emf"))
                Assert.Equal(cmp.Chart_Eff.Size, eff.Size)
            End Using
        Finally
            cmp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CompareListTakesEachFanOnceAndNeedsTwo()
        AddToCompare("NVA-3", "NVA-300-4E", "NVA-300-4E", "NVA-350-4E")
        Dim list As ListView = g_MainWin.ListView_CompareSelect
        Assert.Equal(2, list.Items.Count)
        ' Only the checked rows are compared: one is not enough.
        list.Items(0).Checked = False
        Dim opened As Integer = Application.OpenForms.OfType(Of Form_FanCompare)().Count()
        g_MainWin.Button_Compare.PerformClick()
        Assert.Equal(Class_LanguageString.LangConv("Main", "0153"), m_Messages.Last())
        Assert.Equal(opened, Application.OpenForms.OfType(Of Form_FanCompare)().Count())
        ' A row taken off through the list's context menu can be put on again.
        RightClick(list, list.Items(0))
        g_MainWin.ToolStripMenuItem_CompareDel.PerformClick()
        g_MainWin.ContextMenuStrip_ListviewCompare.Close()
        Assert.Equal({"NVA-350-4E"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        AddToCompare("NVA-3", "NVA-300-4E")
        Assert.Equal(2, list.Items.Count)
        g_MainWin.Button_ClearList.PerformClick()
        Assert.Equal(0, list.Items.Count)
    End Sub

    ''' <summary>Points the program at a copy of the shipped collection (given back in Dispose) and runs SQL on it.</summary>
    Private Sub UseCopy(ByVal ParamArray Sql() As String)
        m_Dir = Path.Combine(Path.GetTempPath(), "PrilaRenCompare" & Guid.NewGuid().ToString("N"))
        ProgramTests.CopyScripts(m_Dir)
        Dim err As New StringBuilder(4000)
        Assert.Equal(0, Class_MZProduct.SET_DBPATHNAME(Path.Combine(m_Dir, "MZFan.db"), err))
        For Each q As String In Sql
            Assert.True(Class_MZProduct.EXEC_CMD(1, q, New StringBuilder(), err) >= 0, err.ToString())
        Next
    End Sub

    <Fact>
    Public Sub AFanWithoutTestsStopsTheComparison()
        ' NVA-350-4E's tests taken away.
        UseCopy("delete from TestInfo where ProductName='NVA-350-4E'")
        AddToCompare("NVA-3", "NVA-300-4E", "NVA-350-4E")
        Dim opened As Integer = Application.OpenForms.OfType(Of Form_FanCompare)().Count()
        g_MainWin.Button_Compare.PerformClick()
        ProgramTests.Pump(Function() Not g_MainWin.BGW_ReadData.IsBusy AndAlso m_Messages.Contains("Read data fail!"))
        Assert.Equal(opened, Application.OpenForms.OfType(Of Form_FanCompare)().Count())
    End Sub

    <Fact>
    Public Sub UpToThirtyFansAreCompared()
        ' 29 more fans on NVA-300-4E's tests.
        Dim names As New List(Of String) From {"NVA-300-4E"}
        Dim sql As New List(Of String)
        For n As Integer = 1 To 29
            names.Add("NVA-300-4E-" & n)
            sql.AddRange({"create table T as select * from FanInfo where ProductName='NVA-300-4E'", "create table E as select * from FanExtInfo where ProductName='NVA-300-4E'",
                          "update T set ProductName='" & names.Last() & "'", "update E set ProductName='" & names.Last() & "', BaseType='NVA-300-4E'",
                          "insert into FanInfo select * from T", "insert into FanExtInfo select * from E", "drop table T", "drop table E"})
        Next
        UseCopy(sql.ToArray())
        AddToCompare("NVA-3", names.Concat({"NVA-350-4E"}).ToArray())
        ' The 31st is refused with a message.
        Assert.Equal(Class_LanguageString.LangConv("Form_FanCompare", "2103") & " 30", m_Messages.Last())
        Assert.Equal(names, g_MainWin.ListView_CompareSelect.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Dim cmp As Form_FanCompare = Compare()
        Try
            Assert.Equal(30, cmp.Chart_AirFlow.Series.Count)
            Assert.Equal(30, cmp.TabControl_Drawing.TabPages.Count)
            ' The 30th fan in the 30th colour of the program's list.
            Dim last As Series = cmp.Chart_AirFlow.Series("AirFlowNVA-300-4E-292026111501")
            Assert.Equal(Color.PeachPuff, last.Color)
            Assert.Equal("0;120 500;110 1000;95 1500;70 1900;40 2150;0", Points(last))
        Finally
            cmp.Close()
        End Try
    End Sub
End Class
