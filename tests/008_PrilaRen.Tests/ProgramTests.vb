Imports System.IO
Imports System.Text
Imports Xunit

''' <summary>
''' The jobs of the program as a user reaches them: the start (Startup dialog, then the main
''' window), the searches of the fan selection window, the settings and the menus of FanSelMain.
''' </summary>
Public Class ProgramTests

    ''' <summary>
    ''' Set by the first Start call only, so the globals, the Startup dialog and the main form are
    ''' built once per run. Later tests return early and share that one main window and its open
    ''' collection.
    ''' </summary>
    Private Shared s_Started As Boolean

    ''' <summary>
    ''' The start sequence of My.MyApplication: the Startup dialog modally, then the main form.
    ''' </summary>
    Friend Shared Sub Start()
        ' xunit gives each test a synchronization context that posts to the thread pool: the
        ' program's workers would end (fill lists, open forms, draw) there, beside this thread's
        ' drawing. As under Application.Run, they end on this thread, in its Pump.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' The check comes after the synchronization context is set, because each test runs with
        ' its own context and needs the WinForms one again even when the program is already up.
        If s_Started Then Return
        s_Started = True
        ' The program's folder is this test's output folder, not the test host's.
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        ' Mono's file dialog opens on the folder it last used (~/.mono/mwf_config), and where that
        ' folder is gone, on a Desktop folder that may not be there, where it takes no file name.
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue", {GetType(String), GetType(String), GetType(Object)}).Invoke(Nothing, {"FileDialog", "LastFolder", dir})
        ' The settings are read from the PrilaRen.CFG in the test's output folder. Missing keys
        ' give the defaults passed here: "True" for CheckUpdate and an empty string for each
        ' server.
        g_CFGFile = Path.Combine(dir, "PrilaRen.CFG")
        g_AutoCheckUpdate = Class_Function.GetSettingStr("OPTIONS", "CheckUpdate", "True", g_CFGFile)
        g_LocalServer = Class_Function.GetSettingStr("OPTIONS", "LocalServer", "", g_CFGFile)
        g_RemoteServer = Class_Function.GetSettingStr("OPTIONS", "RemoteServer", "", g_CFGFile)
        ' Both the system and the user default point at the shipped data\MZFan.db, so that is the
        ' collection the Startup dialog opens.
        g_SystemDefaultDB = Path.Combine(dir, "data", "MZFan.db")
        g_UserDefaultDB = g_SystemDefaultDB
        Dim splash As New Startup
        ' ShowDialog returns only once Startup has closed, so the main form is shown after the
        ' dialog's work.
        splash.ShowDialog()
        Global.PrilaRen.My.MyProject.Forms.FanSelMain.Show()
        ' Xvfb has no window manager to maximize the window: give it the screen as one would.
        Global.PrilaRen.My.MyProject.Forms.FanSelMain.Bounds = Screen.PrimaryScreen.WorkingArea
        ' The tests need the query lists filled, so this waits until the fan type box holds items.
        ' Pump fails the test after 60 seconds if it never does.
        Pump(Function() g_MainWin.ComboBox_FanType.Items.Count > 0)
    End Sub

    ''' <summary>The shipped collection's scripts copied to Dir, where the program builds a fresh collection from them.</summary>
    Friend Shared Sub CopyScripts(ByVal Dir As String)
        ' CreateDirectory does nothing when the folder exists. File.Copy without overwrite throws
        ' when a script of the same name is already in Dir.
        Directory.CreateDirectory(Dir)
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"), "*.sql")
            File.Copy(f, Path.Combine(Dir, Path.GetFileName(f)))
        Next
    End Sub

    ''' <summary>The text of one of Mono's message boxes, which its form keeps in a private field.</summary>
    Friend Shared Function MessageText(ByVal Box As Form) As String
        ' The private field is read by reflection, so this works only on a form type that declares
        ' msgbox_text. For any other form GetField gives Nothing and the call throws.
        Return CStr(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
    End Function

    ''' <summary>
    ''' The message loop of this thread runs in 10 ms steps until Done is true or 60 seconds pass.
    ''' It then pumps once more and asserts Done, so a wait that never ends fails the test instead
    ''' of hanging it. Work posted through the context set in Start runs inside these DoEvents
    ''' calls.
    ''' </summary>
    Friend Shared Sub Pump(ByVal Done As Func(Of Boolean))
        Dim until As DateTime = DateTime.Now.AddSeconds(60)
        Do While Not Done() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Application.DoEvents()
        Assert.True(Done())
    End Sub

    ''' <summary>
    ''' Clicks a search button and waits until BGW_ReadData is idle and Button_Query is enabled
    ''' again. It returns sub-item 1, the model, of each result row in list order.
    ''' </summary>
    Friend Shared Function Query(ByVal Button As Button) As List(Of String)
        Button.PerformClick()
        Pump(Function() Not g_MainWin.BGW_ReadData.IsBusy AndAlso g_MainWin.Button_Query.Enabled)
        Return g_MainWin.ListView_result.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToList()
    End Function

    ''' <summary>
    ''' Picks the first item whose text equals Code or starts with Code and a colon, so "6" matches
    ''' "6:EC plug fan". First throws when no item matches.
    ''' </summary>
    Private Shared Sub SelectItem(ByVal Box As ComboBox, ByVal Code As String)
        Box.SelectedItem = Box.Items.Cast(Of Object)().First(Function(i) i.ToString() = Code OrElse i.ToString().StartsWith(Code & ":"))
    End Sub

    <Fact>
    Public Sub StartOpensTheCollectionAndFillsTheQueryLists()
        ' The figures below belong to the shipped data\MZFan.db that Start opens: six products and
        ' seven product types.
        Start()
        Assert.Equal(6, g_TotalProducts)
        Assert.Equal("DB-2026-12-01", g_DBSerialNo)
        Assert.Equal(7, g_ProductType.Length)
        Assert.Equal(3, g_SupplyTypeEx(5).Phase)
        Assert.Equal("6", Global.PrilaRen.My.MyProject.Forms.FanSelMain.BottomTip_count.Text)
        Dim types As List(Of String) = g_MainWin.ComboBox_FanType.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToList()
        Assert.Contains("6:EC plug fan", types)
        Assert.Contains("400", g_MainWin.ComboBox_Voltage.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
    End Sub

    <Fact>
    Public Sub EveryMenuHasACaption()
        Start()
        Dim blank As New List(Of String)
        ' Walks each menu item and then its drop-down items, recursively. OfType passes over
        ' separators and other non-menu items, and items without a name are not checked.
        Dim walk As Action(Of ToolStripItemCollection) = Sub(items)
                                                             For Each m As ToolStripMenuItem In items.OfType(Of ToolStripMenuItem)()
                                                                 If m.Name <> "" AndAlso m.Text = "" Then blank.Add(m.Name)
                                                                 walk(m.DropDownItems)
                                                             Next
                                                         End Sub
        walk(Global.PrilaRen.My.MyProject.Forms.FanSelMain.MenuStrip.Items)
        Assert.Empty(blank)
    End Sub

    <Fact>
    Public Sub SearchByCriteriaSortAndClear()
        Start()
        ' The main window is shared, so it is cleared first: earlier tests may have left criteria
        ' set.
        g_MainWin.Button_ClearQuery.PerformClick()
        SelectItem(g_MainWin.ComboBox_FanType, "6")
        Assert.Equal({"NVP-400-EC", "NVP-450-EC"}, Query(g_MainWin.Button_Query))
        g_MainWin.Button_ClearQuery.PerformClick()
        ' Clearing puts the fan type box back at index 0, the unrestricted entry, so the next
        ' query returns all six products.
        Assert.Equal(0, g_MainWin.ComboBox_FanType.SelectedIndex)
        Assert.Equal(6, Query(g_MainWin.Button_Query).Count)
        ' The first click on the model column sorts it downwards, the second upwards.
        Dim click = Sub() g_MainWin.ListView_result.GetType().GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g_MainWin.ListView_result, {New ColumnClickEventArgs(1)})
        click()
        Assert.Equal("NVP-450-EC", g_MainWin.ListView_result.Items(0).SubItems(1).Text)
        ' The caption of the sorted column carries an arrow suffix for the direction.
        Assert.EndsWith(" ▼", g_MainWin.ListView_result.Columns(1).Text)
        click()
        Assert.Equal("NVA-300-4D", g_MainWin.ListView_result.Items(0).SubItems(1).Text)
        Assert.EndsWith(" ▲", g_MainWin.ListView_result.Columns(1).Text)
    End Sub

    <Fact>
    Public Sub SearchWithNoMatchListsNothing()
        Start()
        g_MainWin.Button_ClearQuery.PerformClick()
        ' The only forward curved fan is not checked for customers.
        SelectItem(g_MainWin.ComboBox_FanType, "4")
        ' The result label must show string Main/0085 of the current language when nothing is
        ' found.
        Assert.Empty(Query(g_MainWin.Button_Query))
        Assert.Equal(Class_LanguageString.LangConv("Main", "0085"), g_MainWin.Label_ResultInfo.Text)
    End Sub

    <Fact>
    Public Sub NegativeSizeLimitIsRefusedWithAHint()
        Start()
        Dim shown As New List(Of String)
        ' A 100 ms timer closes every message box the query raises and records its text. The boxes
        ' are modal, so each PerformClick returns only after the timer has closed its box.
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    ' ToList copies the matching forms first, because closing a
                                    ' form changes Application.OpenForms while it is being walked.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(b) b.GetType().Name = "MessageBoxForm").ToList()
                                        shown.Add(MessageText(f))
                                        f.Close()
                                    Next
                                End Sub
        answer.Start()
        Try
            g_MainWin.Button_ClearQuery.PerformClick()
            g_MainWin.CheckBox_Size.Checked = True
            ' The negative minimum must give Main/0127 and the negative maximum Main/0128. The
            ' assert expects exactly these two, one per click, in this order.
            g_MainWin.TextBox_MinSize.Text = "-5"
            g_MainWin.TextBox_MaxSize.Text = "300"
            g_MainWin.Button_Query.PerformClick()
            g_MainWin.TextBox_MinSize.Text = "250"
            g_MainWin.TextBox_MaxSize.Text = "-300"
            g_MainWin.Button_Query.PerformClick()
            Assert.Equal({Class_LanguageString.LangConv("Main", "0127"), Class_LanguageString.LangConv("Main", "0128")}, shown)
        Finally
            answer.Stop()
            ' Clearing in Finally leaves the size limit unchecked for the tests that follow on the
            ' shared window.
            g_MainWin.Button_ClearQuery.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub SearchByDutyPointWithAndWithoutDensityCorrection()
        Start()
        g_MainWin.Button_ClearQuery.PerformClick()
        g_MainWin.CheckBox_AirFlow.Checked = True
        g_MainWin.TextBox_AirFlow.Text = "1000"
        g_MainWin.TextBox_Pressure.Text = "80"
        g_MainWin.RadioButton_Static.Checked = True
        g_MainWin.RadioButton_StandardDensity.Checked = True
        ' At standard density, 1000 and 80 find no fan in the shipped collection. The same duty
        ' point at a density of 1.0 then finds two.
        Assert.Empty(Query(g_MainWin.Button_Query))
        ' At 1.0 kg/m³ the 80 Pa are searched as 96 Pa at 1.2 kg/m³.
        g_MainWin.RadioButton_AirDensity.Checked = True
        g_MainWin.TextBox_AirDensity.Text = "1.0"
        Assert.Equal({"NVA-300-4D", "NVA-300-4E"}, Query(g_MainWin.Button_Query))
    End Sub

    <Fact>
    Public Sub SearchByNameAndByMemo()
        Start()
        ' Typed afresh: a name the box already holds does not enable the search again.
        g_MainWin.TextBox_ProductName.Text = ""
        g_MainWin.TextBox_ProductName.Text = "NVA-3"
        ' OrderBy makes the comparison independent of the order in which the name search lists its
        ' results.
        Assert.Equal({"NVA-300-4D", "NVA-300-4E", "NVA-350-4E"}, Query(g_MainWin.Button_NameSearch).OrderBy(Function(n) n))
        ' g_VerType is saved here and restored in Finally, so other tests run under the edition
        ' the program started with.
        Dim was As Object = g_VerType
        Try
            ' The memo search belongs to the Admin edition.
            g_VerType = "Admin"
            g_MainWin.TextBox_SearchInMemo.Visible = True
            g_MainWin.Button_SearchInMemo.Visible = True
            g_MainWin.TextBox_SearchInMemo.Text = "three phase"
            Assert.Equal({"NVP-450-EC"}, Query(g_MainWin.Button_SearchInMemo))
        Finally
            g_VerType = was
        End Try
    End Sub

    <Fact>
    Public Sub QuerySettingsAreSavedAndLoaded()
        Start()
        ' The random file name keeps runs apart, and the file is deleted in Finally even when an
        ' assert fails.
        Dim f As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".FS")
        Try
            g_MainWin.Button_ClearQuery.PerformClick()
            SelectItem(g_MainWin.ComboBox_FanType, "6")
            SelectItem(g_MainWin.ComboBox_Voltage, "400")
            ' The set saved here has type 6 and voltage 400. After clearing, loading it must set
            ' both boxes back, and the query then returns NVP-450-EC alone.
            g_MainWin.SaveSelectingSet(f)
            g_MainWin.Button_ClearQuery.PerformClick()
            g_MainWin.LoadSelectingSet(f)
            Assert.StartsWith("6:", g_MainWin.ComboBox_FanType.Text)
            Assert.Equal("400", g_MainWin.ComboBox_Voltage.Text)
            Assert.Equal({"NVP-450-EC"}, Query(g_MainWin.Button_Query))
        Finally
            File.Delete(f)
        End Try
    End Sub

    <Fact>
    Public Sub OptionsAreSavedToTheSettingsFileAndReadBack()
        Start()
        ' Button_OK writes into the shared PrilaRen.CFG that Start and the other tests read. Its
        ' text is therefore kept here and written back in Finally.
        Dim keep As String = File.ReadAllText(g_CFGFile)
        Try
            Dim opt As New Form_Option
            opt.Show()
            opt.TextBox_MaxDisplay.Text = "50"
            opt.Button_OK.PerformClick()
            Assert.Equal(50, g_MaxDSPCount)
            Assert.Equal("50", Class_Function.GetSettingStr("OPTIONS", "MaxDSPCount", "", g_CFGFile))
            Assert.Equal("127.0.0.1", Class_Function.GetSettingStr("OPTIONS", "LocalServer", "", g_CFGFile))
            Dim again As New Form_Option
            again.Show()
            ' A fresh options form must read 50 back from the file, so the value made the round
            ' trip.
            Assert.Equal("50", again.TextBox_MaxDisplay.Text)
            again.Close()
        Finally
            File.WriteAllText(g_CFGFile, keep)
            ' Restoring the file does not change the global already read, so g_MaxDSPCount is set
            ' back to 100 directly.
            g_MaxDSPCount = 100
        End Try
    End Sub

    <Fact>
    Public Sub LanguageSwitchesBetweenChineseAndEnglish()
        Start()
        Dim keep As String = File.ReadAllText(g_CFGFile)
        Try
            ' The Chinese menu must write Language=CH and relabel the shared window. The English
            ' menu switches back to EN, and Finally restores the file text.
            Global.PrilaRen.My.MyProject.Forms.FanSelMain.MenuItem_Chinese.PerformClick()
            Assert.Equal("CH", Class_Function.GetSettingStr("OPTIONS", "Language", "", g_CFGFile))
            Assert.Equal("风机类型：", g_MainWin.Label_FanType.Text)
            Assert.Equal("不限", g_MainWin.ComboBox_FanType.Items(0).ToString())
            Global.PrilaRen.My.MyProject.Forms.FanSelMain.MenuItem_English.PerformClick()
            Assert.Equal("Fan type:", g_MainWin.Label_FanType.Text)
            Assert.Equal("EN", Class_Function.GetSettingStr("OPTIONS", "Language", "", g_CFGFile))
        Finally
            File.WriteAllText(g_CFGFile, keep)
        End Try
    End Sub

    ''' <summary>
    ''' Settings > Open collection, answering its file dialog and the message after it as a user would.
    ''' </summary>
    Private Shared Sub OpenCollection(ByVal DBFile As String)
        ' Every 200 ms the timer answers the modal forms that MenuItem_OpenDB raises. It closes a
        ' message box and stops. In a file dialog it types DBFile into the editable combo box and
        ' clicks Open.
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        f.Close()
                        answer.Stop()
                    ElseIf f.Modal AndAlso TypeOf f IsNot Startup Then
                        Dim all As New List(Of Control)
                        Dim walk As Action(Of Control) = Sub(c)
                                                             all.Add(c)
                                                             For Each k As Control In c.Controls
                                                                 walk(k)
                                                             Next
                                                         End Sub
                        walk(f)
                        Dim open As Button = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open")
                        If open Is Nothing Then Continue For
                        ' The name field of the file dialog is taken to be the first combo box
                        ' with DropDown style. First throws when there is none.
                        all.OfType(Of ComboBox)().First(Function(b) b.DropDownStyle = ComboBoxStyle.DropDown).Text = DBFile
                        open.PerformClick()
                    End If
                Next
            End Sub
        answer.Start()
        Global.PrilaRen.My.MyProject.Forms.FanSelMain.MenuItem_OpenDB.PerformClick()
        ' The timer is stopped here as well, so it does not keep ticking into later tests when no
        ' message box came.
        answer.Stop()
    End Sub

    <Fact>
    Public Sub ConfiguredCollectionPathThroughAParentFolderIsOpened()
        Start()
        Dim keep As String = g_UserDefaultDB
        Dim err As New StringBuilder(4000)
        Try
            ' The shipped collection, relative to the program's folder, as "..\...\data\MZFan.db".
            g_UserDefaultDB = Uri.UnescapeDataString(New Uri(Application.StartupPath & "/").MakeRelativeUri(New Uri(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "MZFan.db"))).ToString()).Replace("/", "\")
            Assert.StartsWith("..\", g_UserDefaultDB)
            ' GloabalInitial is private, so it is invoked by reflection on a new Startup.
            ' SET_DBPATHNAME must then return 0 for the relative path; otherwise err holds the
            ' text shown in the failure.
            GetType(Startup).GetMethod("GloabalInitial", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(New Startup, Nothing)
            Assert.True(Class_MZProduct.SET_DBPATHNAME(g_UserDefaultDB, err) = 0, err.ToString())
        Finally
            g_UserDefaultDB = keep
            ' The library is pointed back at the shipped collection, whatever the relative path
            ' did.
            Class_MZProduct.SET_DBPATHNAME(g_SystemDefaultDB, err)
        End Try
    End Sub

    <Fact>
    Public Sub AnotherCollectionIsOpenedFromTheSettingsMenu()
        Start()
        Dim first As String = g_CurrentDBName
        Dim other As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db")
        Dim err As New StringBuilder(4000)
        ' The open collection is copied to a temp file and NVP-450-EC is deleted from the copy,
        ' leaving it five products against six.
        File.Copy(first, other)
        Try
            ' The library is pointed at the copy only for the delete and then back at the first
            ' file. The program then opens the copy through the menu, as a user would.
            Class_MZProduct.SET_DBPATHNAME(other, err)
            Class_MZProduct.EXEC_CMD(1, "delete from FanInfo where [ProductName]='NVP-450-EC'", New StringBuilder(), err)
            Class_MZProduct.SET_DBPATHNAME(first, err)
            OpenCollection(other)
            Assert.Equal(other, g_CurrentDBName)
            Assert.Equal(5, g_TotalProducts)
            Assert.Equal("5", Global.PrilaRen.My.MyProject.Forms.FanSelMain.BottomTip_count.Text)
            ' Opening a collection must empty the result list and set every count from the new
            ' file.
            Assert.Equal(0, g_MainWin.ListView_result.Items.Count)
            Assert.Equal(5, Query(g_MainWin.Button_Query).Count)
        Finally
            ' Reopening the first collection restores the shared state, which the last assert
            ' checks by the six products.
            OpenCollection(first)
            File.Delete(other)
        End Try
        Assert.Equal(6, g_TotalProducts)
    End Sub
End Class
