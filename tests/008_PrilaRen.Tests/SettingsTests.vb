Imports System.IO
Imports Xunit

''' <summary>
''' The settings file (INI) and the string tables, through Class_Function and Class_LanguageString.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub SettingsAreWrittenToTheirSectionAndReadBack()
        ' GetTempFileName creates an empty file. It is overwritten here with two sections
        ' separated by a blank line, using LF line ends.
        Dim f As String = Path.GetTempFileName()
        Try
            File.WriteAllText(f, "[OPTIONS]" & vbLf & "Language=EN" & vbLf & vbLf & "[SELECTINGS]" & vbLf & "Pole=4" & vbLf)
            ' The three writes add a key to an existing section, replace an existing value, and
            ' create a new section, FANGRID.
            Class_Function.SetSettingStr("OPTIONS", "MaxDSPCount", "50", f)
            Class_Function.SetSettingStr("OPTIONS", "Language", "CH", f)
            Class_Function.SetSettingStr("FANGRID", "AirFlow1", "12000", f)
            Assert.Equal("CH", Class_Function.GetSettingStr("OPTIONS", "Language", "NotSet", f))
            ' The section and key are lower-cased here and still find the value, so lookups ignore
            ' case.
            Assert.Equal("50", Class_Function.GetSettingStr("options", "maxdspcount", "100", f))
            Assert.Equal("4", Class_Function.GetSettingStr("SELECTINGS", "Pole", "0", f))
            Assert.Equal("12000", Class_Function.GetSettingStr("FANGRID", "AirFlow1", "0", f))
            ' MaxDSPCount exists only under OPTIONS, so under SELECTINGS it is not found and the
            ' default 100 comes back.
            Assert.Equal("100", Class_Function.GetSettingStr("SELECTINGS", "MaxDSPCount", "100", f))
            ' The new key stays in its section, before the next one.
            Dim lines() As String = File.ReadAllLines(f)
            Assert.True(Array.IndexOf(lines, "MaxDSPCount=50") < Array.IndexOf(lines, "[SELECTINGS]"))
        Finally
            File.Delete(f)
        End Try
    End Sub

    <Fact>
    Public Sub MissingFileOrEmptyValueGivesTheDefault()
        ' The file does not exist yet, so the first read gives the default. The write creates it
        ' with an empty value, and that empty value also reads as the default.
        Dim f As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".CFG")
        Assert.Equal("True", Class_Function.GetSettingStr("OPTIONS", "CheckUpdate", "True", f))
        Class_Function.SetSettingStr("OPTIONS", "ListFontName", "", f)
        Try
            Assert.Equal("Arial", Class_Function.GetSettingStr("OPTIONS", "ListFontName", "Arial", f))
        Finally
            File.Delete(f)
        End Try
    End Sub

    <Fact>
    Public Sub ShippedSettingsPointTheServersAtThisMachine()
        Dim f As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PrilaRen.CFG")
        ' This reads the PrilaRen.CFG copied into the output folder, the same file Start loads.
        Assert.Equal("127.0.0.1", Class_Function.GetSettingStr("OPTIONS", "LocalServer", "", f))
        Assert.Equal("127.0.0.1", Class_Function.GetSettingStr("OPTIONS", "RemoteServer", "", f))
    End Sub

    <Fact>
    Public Sub ChineseAndEnglishTablesHoldTheSameKeys()
        ' The lookup LangConv makes in the table of the language.
        Assert.Equal("All", Class_Function.GetSettingStr(g_LanEN, "0126"))
        Assert.Equal("不限", Class_Function.GetSettingStr(g_LanCH, "0126"))
        Assert.Equal("选项", Class_Function.GetSettingStr(g_LanCH, "1631"))
        ' Collects the keys that open a line, letters and digits before "=", in file order. Both
        ' tables must therefore list the same keys in the same order.
        Dim keys = Function(t As String) System.Text.RegularExpressions.Regex.Matches(t, "(?m)^([0-9A-Za-z]+)=").Cast(Of System.Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToList()
        Assert.Equal(keys(g_LanEN), keys(g_LanCH))
    End Sub
End Class
