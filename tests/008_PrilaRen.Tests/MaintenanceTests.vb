Imports System.IO
Imports System.Text
Imports Xunit

''' <summary>
''' The database maintenance screens (opened directly, behind the edition gate, and unlocked with
''' their password), the model-name generator and the DLL test bench, over a fresh copy of the
''' shipped sample collection.
''' </summary>
Public Class MaintenanceTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder, named with a new GUID, so no two tests
    ''' share a copy of the collection; Dispose removes the whole folder.
    ''' </summary>
    Private ReadOnly m_Dir As String = Path.Combine(Path.GetTempPath(), "PrilaRenMaint" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_DB As String
    ''' <summary>
    ''' One error buffer serves every library call in the class; Rows and Run show its text as the
    ''' failure message when a call returns a negative code.
    ''' </summary>
    Private ReadOnly m_Err As New StringBuilder(4000)
    ''' <summary>
    ''' The text of each message box the timer has answered, in the order they appeared; tests check
    ''' the last entry or search the whole list.
    ''' </summary>
    Private ReadOnly m_Messages As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread whenever messages are pumped, including inside
    ''' the modal loop of a message box, so it can answer boxes that would otherwise block a click.
    ''' </summary>
    Private ReadOnly m_Answer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' The program-wide current database name from before the test, put back by Dispose.
    ''' </summary>
    Private ReadOnly m_KeepDBName As String

    Public Sub New()
        ' Answers each message box with Yes (or OK), noting its text; the generator's offer to
        ' edit the added product is declined.
        AddHandler m_Answer.Tick,
            Sub()
                ' The open forms are copied to a list first because clicking a button closes a
                ' box, which would change Application.OpenForms while it is being enumerated.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    ' Message boxes are recognised by their runtime type name, because that type
                    ' is not referenced directly.
                    If f.GetType().Name = "MessageBoxForm" Then
                        m_Messages.Add(ProgramTests.MessageText(f))
                        ' The default answer is Yes; only a box whose text starts with the
                        ' added-to-library notice gets No.
                        Dim answer As String = If(m_Messages.Last().StartsWith("产品型号已添加至产品库"), "No", "Yes")
                        ' Ampersands are stripped so mnemonic captions such as "&Yes" still match;
                        ' the first button in control order whose caption is OK or the chosen
                        ' answer is clicked.
                        Dim yes As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = answer)
                        ' If no button matches, for example a box that offers only other choices,
                        ' the box is closed instead so the test cannot hang.
                        If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                    End If
                Next
            End Sub
        ' The settings file beside the program (this test's output folder), not the test host's.
        g_CFGFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PrilaRen.CFG")
        ' After this copy the temporary folder holds the sample MZFan.db that every test works on.
        ProgramTests.CopyScripts(m_Dir)
        m_DB = Path.Combine(m_Dir, "MZFan.db")
        ' Points the library at the copy; any result other than 0 fails the test before it starts.
        Assert.Equal(0, Class_MZProduct.SET_DBPATHNAME(m_DB, m_Err))
        ' Types are loaded after the path is set, so the lists come from the copy.
        LoadAllTypes()
        m_KeepDBName = g_CurrentDBName
        g_CurrentDBName = m_DB
        ' The timer starts last, so it answers no box during setup.
        m_Answer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first so it answers nothing while teardown runs.
        m_Answer.Stop()
        g_CurrentDBName = m_KeepDBName
        ' Points the library back at data/MZFan.db beside the program, so later tests do not use a
        ' file about to be deleted; the return code is not checked here.
        Class_MZProduct.SET_DBPATHNAME(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "MZFan.db"), m_Err)
        Directory.Delete(m_Dir, True)
    End Sub

    ''' <summary>
    ''' Runs a query (mode 0) and returns its result text, which, as the asserts show, separates
    ''' rows with ";" and columns with "#" and is empty when no row matches.
    ''' </summary>
    Private Function Rows(ByVal Sql As String) As String
        Dim res As New StringBuilder(4000)
        Assert.True(Class_MZProduct.EXEC_CMD(0, Sql, res, m_Err) >= 0, m_Err.ToString())
        Return res.ToString()
    End Function

    ''' <summary>
    ''' Runs a statement with no result set (mode 1); the result buffer is discarded.
    ''' </summary>
    Private Sub Run(ByVal Sql As String)
        Assert.True(Class_MZProduct.EXEC_CMD(1, Sql, New StringBuilder(), m_Err) >= 0, m_Err.ToString())
    End Sub

    ''' <summary>Form_Maintain with its buttons unlocked by the administrator password.</summary>
    Private Shared Function Unlocked() As Form_Maintain
        ' The form is shown before its fields are set so that Load runs and its controls are
        ' initialised.
        Dim m As New Form_Maintain
        m.Show()
        m.TextBox_AdminPass.Text = "ADMIN_PASSWORD_PLACEHOLDER"
        m.Button_StartAdmin.PerformClick()
        ' An enabled Vacuum button serves as proof that unlocking worked.
        Assert.True(m.Button_Vacuum.Enabled)
        Return m
    End Function

    <Fact>
    Public Sub MaintenanceStaysLockedWithoutItsPasswordAndLocksAgain()
        ' The same start button unlocks on a correct password and locks again on a second click.
        Dim m As New Form_Maintain
        m.Show()
        Try
            m.TextBox_AdminPass.Text = "wrong"
            m.Button_StartAdmin.PerformClick()
            ' A wrong password leaves the clear button disabled and raises a message box, which
            ' the timer records.
            Assert.False(m.Button_ClearUnloginData.Enabled)
            Assert.Contains("请输入正确的管理员密码！！！", m_Messages)
            m.TextBox_AdminPass.Text = "ADMIN_PASSWORD_PLACEHOLDER"
            m.Button_StartAdmin.PerformClick()
            Assert.True(m.Button_SQLEXEC.Enabled)
            m.Button_StartAdmin.PerformClick()
            Assert.False(m.Button_SQLEXEC.Enabled)
        Finally
            m.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OrphanTestDataIsCleared()
        ' A test record whose product name has no product entry, plus one data row under it, makes
        ' an orphan for the clear button to find.
        Run("insert into TestInfo([TestID],[ProductName]) values('9901','GONE-100')")
        Run("insert into TestData([TestDataID],[TestID]) values('990101','9901')")
        Dim m As Form_Maintain = Unlocked()
        Try
            m.Button_ClearUnloginData.PerformClick()
        Finally
            m.Close()
        End Try
        Assert.Equal("", Rows("select [TestID] from TestInfo where [ProductName]='GONE-100'"))
        Assert.Equal("", Rows("select [TestDataID] from TestData where [TestID]='9901'"))
        ' Six rows remaining shows that only the orphan test was removed from the sample.
        Assert.Equal("6", Rows("select count(*) from TestInfo"))
        ' The message gives the count, then after a line break each removed item as name#test ID.
        Assert.Equal("成功清除未登录产品型号关联测试数据1条" & vbCrLf & "(GONE-100#9901)", m_Messages.Last())
        ' The clean-up also writes exactly one change-log entry with the count.
        Assert.Equal("1", Rows("select count(*) from DBChangeLog where [description]='成功清除未登录产品型号关联测试数据1条'"))
    End Sub

    <Fact>
    Public Sub UnusedImagesAreCleared()
        ' Image ID 9 is used by no product, so both libraries lose it while the sample's IDs 1 and
        ' 2 remain.
        Run("insert into FanPhotoLib values(9,'unused photo',X'00')")
        Run("insert into NamePlateLib values(9,'unused plate',X'00')")
        Dim m As Form_Maintain = Unlocked()
        Try
            m.Button_ClearUnUsedPicData.PerformClick()
            Assert.Equal("执行未使用图片数据清理，共清理未使用图片数量：2", m.Label_hint.Text)
        Finally
            m.Close()
        End Try
        Assert.Equal("1;2", Rows("select [PhotoID] from FanPhotoLib order by [PhotoID]"))
        Assert.Equal("1;2", Rows("select [NamePlateID] from NamePlateLib order by [NamePlateID]"))
    End Sub

    <Fact>
    Public Sub VacuumShrinksTheCollectionFile()
        ' Inserting a 2,000,000-byte zero blob and then deleting it leaves free pages in the
        ' SQLite file, so the measured size before vacuum is larger than the size after.
        Run("insert into FanPhotoLib values(50,'big',zeroblob(2000000))")
        Run("delete from FanPhotoLib where [PhotoID]=50")
        Dim before As Long = New FileInfo(m_DB).Length
        Dim m As Form_Maintain = Unlocked()
        Try
            m.Button_Vacuum.PerformClick()
            ' Waits, pumping messages, until the form is enabled again, which marks the end of the
            ' vacuum.
            ProgramTests.Pump(Function() m.Enabled)
            Dim after As Long = New FileInfo(m_DB).Length
            Assert.True(after < before)
            ' The hint reports both sizes in bytes, exactly as FileInfo measured them.
            Assert.Equal("数据文件优化结束，原数据文件大小：" & before & "字节，优化后数据文件大小：" & after & "字节", m.Label_hint.Text)
        Finally
            m.Close()
        End Try
        Assert.Equal("1", Rows("select count(*) from DBChangeLog where [description] like '成功执行了一次数据文件优化操作%'"))
    End Sub

    <Fact>
    Public Sub ChangeLogIsListedAndTrimmed()
        ' Together with the sample's entry 1, these make three log entries.
        Run("insert into DBChangeLog values(2,'tester','Second change')")
        Run("insert into DBChangeLog values(3,'tester','Third change')")
        Dim keepCount As Integer = g_MaxDBLogCount
        ' The global limit and the settings file are saved first, because Apply changes both;
        ' Finally puts them back or deletes a file that did not exist before.
        Dim keepCfg As String = If(File.Exists(g_CFGFile), File.ReadAllText(g_CFGFile), Nothing)
        Dim log As New Form_DBChangeLog
        log.Show()
        Try
            Assert.Equal(3, log.ListView_ChangeLog.Items.Count)
            ' The newest entry comes first, preceded by a three-digit row number.
            Assert.Equal({"001", "3", "tester", "Third change"}, log.ListView_ChangeLog.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
            ' Apply becomes enabled only once the limit is changed.
            Assert.False(log.Button_Apply.Enabled)
            log.NumericUpDown_MaxLogCount.Value = 2
            Assert.True(log.Button_Apply.Enabled)
            ' Trimming to 2 keeps the highest IDs, 2 and 3, and drops entry 1.
            log.Button_Apply.PerformClick()
            Assert.Equal(2, log.ListView_ChangeLog.Items.Count)
            Assert.Equal("2;3", Rows("select [ChangeID] from DBChangeLog order by [ChangeID]"))
            ' The maximum is kept where the program reads it at its next start.
            Assert.Equal("2", Class_Function.GetSettingStr("OPTIONS", "MaxDBLogCount", "", g_CFGFile))
        Finally
            log.Close()
            g_MaxDBLogCount = keepCount
            If keepCfg Is Nothing Then File.Delete(g_CFGFile) Else File.WriteAllText(g_CFGFile, keepCfg)
        End Try
    End Sub

    <Fact>
    Public Sub SqlConsoleRunsEachCommandType()
        Dim png As String = Path.Combine(m_Dir, "p.png")
        ' A 20×10 PNG written to disk serves as the blob for the set and get modes.
        Using b As New System.Drawing.Bitmap(20, 10)
            b.Save(png, System.Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim con As New Form_SQLEXEC
        con.Show()
        ' Chooses the mode, fills in the SQL, puts Given into the result box as an input (the file
        ' path in blob-setting mode), runs the command, waits until the button is enabled again,
        ' then returns the return code and result as "code|result".
        Dim exec = Function(Mode As RadioButton, Sql As String, Given As String) As String
                       Mode.Checked = True
                       con.RichTextBox_SQLCMD.Text = Sql
                       con.RichTextBox_Result.Text = Given
                       con.Button_EXEC.PerformClick()
                       ProgramTests.Pump(Function() con.Button_EXEC.Enabled)
                       Return con.TextBox_Return.Text & "|" & con.RichTextBox_Result.Text
                   End Function
        Try
            ' A select returns its row count, here 2, with the rows joined by ";".
            Assert.Equal("2|NVP-400-EC;NVP-450-EC", exec(con.RadioButton_Select, "select [ProductName] from FanInfo where [ProductType]=6 order by [ProductName]", ""))
            ' An update returns 0 and an empty result; the next line confirms the change reached
            ' the file.
            Assert.Equal("0|", exec(con.RadioButton_normal, "update FanInfo set [Price]=99 where [ProductName]='NVP-400-EC'", ""))
            Assert.Equal("99", Rows("select [Price] from FanInfo where [ProductName]='NVP-400-EC'"))
            ' In blob-setting mode the bytes of the file named in the result box are bound to the
            ' "?" parameter.
            Assert.Equal("0|", exec(con.RadioButton_SetBlob, "update FanPhotoLib set [PhotoData]=? where [PhotoID]=2", png))
            Assert.Equal("1|" & Rows("select [Memo] from FanInfo where [ProductName]='NVP-450-EC'"), exec(con.RadioButton_GetMemo, "select [Memo] from FanInfo where [ProductName]='NVP-450-EC'", ""))
            ' In blob-getting mode the result is the path of a file holding the blob, so comparing
            ' bytes proves the PNG made the round trip intact.
            Dim got As String() = exec(con.RadioButton_GetBlob, "select [PhotoData] from FanPhotoLib where [PhotoID]=2", "").Split("|"c)
            Assert.Equal("1", got(0))
            Assert.Equal(File.ReadAllBytes(png), File.ReadAllBytes(got(1)))
            ' A bad column returns -1 and fills the error box.
            Assert.Equal("-1", exec(con.RadioButton_Select, "select [NoSuchColumn] from FanInfo", "").Split("|"c)(0))
            Assert.NotEqual("", con.TextBox_ErrInfo.Text)
        Finally
            con.Close()
        End Try
    End Sub

    Private Shared Sub Pick(ByVal Box As ComboBox, ByVal Code As String)
        ' Picks the item whose text is Code itself or begins with Code followed by ":", so "4"
        ' matches "4" or "4:...". With no match FindIndex gives -1, which clears the selection.
        Box.SelectedIndex = Box.Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString() = Code OrElse i.ToString().StartsWith(Code & ":"))
    End Sub

    ''' <summary>The generator with an EC model's options chosen, its supply Supply, and the name generated.</summary>
    Private Shared Function GenerateEC(ByVal Supply As String) As Form_ProductName_Generate
        Dim gen As New Form_ProductName_Generate
        gen.Show()
        gen.TabControl_Name.SelectedTab = gen.TabPage_EC_DC
        Pick(gen.ComboBox_Poles_EC, "4")
        Pick(gen.ComboBox_Supply_EC, Supply)
        gen.TextBox_Size_EC.Text = "400"
        Pick(gen.ComboBox_ProductFunc, "P")
        Pick(gen.ComboBox_ProductType_EC, "Z")
        gen.RadioButton_Integrated.Checked = True
        Pick(gen.ComboBox_Blade_Wheel_Housing, "A")
        Pick(gen.ComboBox_Blades_Inlet_EC, "5")
        Pick(gen.ComboBox_Direction_Rotation_EC, "S")
        Pick(gen.ComboBox_Housing_MASK_EC, "C")
        gen.TextBox_DesignCode_EC.Text = "01"
        gen.CheckBox_PFC.Checked = True
        ' With these options the name generated is ECF(K) + poles 4 + supply + size 400, then -P Z
        ' A 5 S C + design 01, then -P because PFC is checked.
        gen.Button_generate.PerformClick()
        Return gen
    End Function

    <Fact>
    Public Sub ModelNameIsGeneratedCheckedAndAdded()
        ' g_VerType is typed Object here, and Finally restores it whatever the test does.
        Dim was As Object = g_VerType
        Dim gen As Form_ProductName_Generate = Nothing
        Try
            ' Adding to the collection belongs to the Admin edition.
            g_VerType = "Admin"
            gen = GenerateEC("E")
            Assert.Equal("ECF(K)4E400-PZA5SC01-P", gen.TextBox_result.Text)
            Assert.Equal("该型号名称可用", gen.Label_Hint.Text)
            Assert.True(gen.Button_AddProduct.Enabled)
            gen.Button_AddProduct.PerformClick()
            ' The product is stored as motor EC, size 400, 4 poles, and phase 13 for supply E.
            Assert.Equal("EC#400#4#13", Rows("select [MotorType],[Size],[Pole],[Phase] from FanInfo where [ProductName]='ECF(K)4E400-PZA5SC01-P'"))
            ' A newly added product starts out unchecked (0).
            Assert.Equal("0", Rows("select [IsChecked] from FanExtInfo where [ProductName]='ECF(K)4E400-PZA5SC01-P'"))
            ' The same options again: the name is taken now.
            gen.Button_generate.PerformClick()
            Assert.Equal("型号名称已被使用", gen.Label_Hint.Text)
            gen.Button_AddProduct.PerformClick()
            ' The add is refused with a message, and the count stays at 1.
            Assert.Equal("该产品型号名称已经存在，无法添加！", m_Messages.Last())
            Assert.Equal("1", Rows("select count(*) from FanInfo where [ProductName]='ECF(K)4E400-PZA5SC01-P'"))
        Finally
            If gen IsNot Nothing Then gen.Close()
            g_VerType = was
        End Try
    End Sub

    <Fact>
    Public Sub RoundDuctModelWithItsOutletSizeIsAdded()
        Dim was As Object = g_VerType
        Dim gen As Form_ProductName_Generate = Nothing
        Try
            g_VerType = "Admin"
            gen = New Form_ProductName_Generate
            gen.Show()
            gen.TabControl_Name.SelectedTab = gen.TabPage_EC_DC
            Pick(gen.ComboBox_Poles_EC, "4")
            Pick(gen.ComboBox_Supply_EC, "E")
            gen.TextBox_Size_EC.Text = "250"
            Pick(gen.ComboBox_ProductFunc, "P")
            Pick(gen.ComboBox_ProductType_EC, "G")
            gen.RadioButton_Integrated.Checked = True
            Pick(gen.ComboBox_Blade_Wheel_Housing, "Y")
            ' A round duct outlet asks for its diameter, joined to the size with "T".
            gen.TextBox_OutletSize_EC.Text = "100"
            Pick(gen.ComboBox_Blades_Inlet_EC, "D")
            Pick(gen.ComboBox_Direction_Rotation_EC, "A")
            Pick(gen.ComboBox_Housing_MASK_EC, "Y")
            gen.TextBox_DesignCode_EC.Text = "01"
            gen.Button_generate.PerformClick()
            ' The name traces as 4 + E + 250, then T100 for the outlet, then -P G Y D A Y 01;
            ' there is no -P suffix because PFC is left unchecked.
            Assert.Equal("ECF(K)4E250T100-PGYDAY01", gen.TextBox_result.Text)
            gen.Button_AddProduct.PerformClick()
            ' The size is the part before the "T".
            Assert.Equal("EC#250#7", Rows("select [MotorType],[Size],[ProductType] from FanInfo where [ProductName]='ECF(K)4E250T100-PGYDAY01'"))
        Finally
            If gen IsNot Nothing Then gen.Close()
            g_VerType = was
        End Try
    End Sub

    <Fact>
    Public Sub ProductAddedFromTheGeneratorOpensInTheEditorWithItsSupply()
        Dim was As Object = g_VerType
        Dim gen As Form_ProductName_Generate = Nothing
        Dim ed As Dialog_ProductEdit = Nothing
        Try
            g_VerType = "Admin"
            ' Three-phase AC for EC is the generator's supply 14.
            gen = GenerateEC("D")
            ' The add offers to open the editor; the timer declines, so the test opens the editor
            ' itself.
            gen.Button_AddProduct.PerformClick()
            ' Opened as the main window's editing does, with what it reads for the product.
            Dim p As Class_MZProduct.ProductExtendInfo
            Dim msg As String = ""
            ' A positive result means the product was found; otherwise msg becomes the failure
            ' text.
            Assert.True(g_MZFan.GetProductInfoByName("ECF(K)4D400-PZA5SC01-P", p, msg) > 0, msg)
            ed = New Dialog_ProductEdit(p, Nothing)
            ed.Show()
            Assert.Equal("14:3~ AC", CStr(ed.ComboBox_Phase.SelectedItem))
            ed.Close()
            ' Closing a form shown without a modal loop disposes it, which this assert checks.
            Assert.True(ed.IsDisposed)
        Finally
            ' If an assert fails before the editor is closed, Finally still disposes it.
            If ed IsNot Nothing Then ed.Dispose()
            If gen IsNot Nothing Then gen.Close()
            g_VerType = was
        End Try
    End Sub

    <Fact>
    Public Sub DllTestBenchShowsTheAnswerOfEachEntryPoint()
        Dim t As New Form_DLLTEST
        t.Show()
        ' Each tab: its input, its button, then the boxes of the answer and of the return code.
        Dim ask = Sub(Input As RichTextBox, Value As String, Go As Button)
                      Dim tab As Control = Go
                      Do Until TypeOf tab Is TabPage
                          tab = tab.Parent
                      Loop
                      t.TabControl_DLLTest.SelectedTab = CType(tab, TabPage)
                      If Input IsNot Nothing Then Input.Text = Value
                      Go.PerformClick()
                  End Sub
        Try
            ask(Nothing, "", t.Button_GetDllVersion)
            Assert.Equal("26121501", t.RichTextBox_Return_GetDllVersion.Text)
            ' A path to a file that does not exist returns -1 with error text; the later calls
            ' still read the sample, so the failed call leaves the library pointing at the copy.
            ask(t.RichTextBox_DBPathName_SetDBPathName, Path.Combine(m_Dir, "none.db"), t.Button_SET_DBPATHNAME)
            Assert.Equal("-1", t.RichTextBox_Return_SetDBPathName.Text)
            Assert.NotEqual("", t.RichTextBox_ErrInfo_SetDBPathName.Text)
            ' Language 2 gives English names and language 1 Chinese ones, as the expected lists
            ' show; the return code is the number of entries.
            ask(t.RichTextBox_Language_GetProductType, "2", t.Button_GetProductType)
            Assert.Equal("7", t.RichTextBox_Return_GetProductType.Text)
            Assert.StartsWith("2:Backward curved centrifugal fan;4:Forward curved centrifugal fan;", t.RichTextBox_TypeList_GetProductType.Text)
            ' Each tab shows its own error text: the path tab's stays.
            Assert.NotEqual("", t.RichTextBox_ErrInfo_SetDBPathName.Text)
            Assert.Equal("", t.RichTextBox_ErrInfo_GetProductType.Text)
            ask(t.RichTextBox_Language_GetBladeType, "2", t.Button_GetBladeType)
            Assert.Equal("0:N/A;1:Sickle blade;2:Aerofoil blade;3:Blade code C;4:Blade code D;5:Blade code A;8:Blade code E", t.RichTextBox_TypeList_GetBladeTYpe.Text)
            ask(t.RichTextBox_Language_GetInletType, "2", t.Button_GetInletType)
            Assert.Equal("0:N/A;1:Single inlet;2:Double inlet", t.RichTextBox_TypeList_GetInletType.Text)
            ask(t.RichTextBox_Language_GetMaskType, "2", t.Button_GetMaskType)
            Assert.Equal("11", t.RichTextBox_Return_GetMaskType.Text)
            ask(t.RichTextBox_Language_GetPhaseType, "2", t.Button_GetPhaseType)
            Assert.StartsWith("1#1#100#100#1~ 100V;2#1#110#127#1~ 110-127V;3#1#190#208#1~ 190-208V;4#1#220#240#1~ 220-240V;", t.RichTextBox_TypeList_GetPhaseType.Text)
            ask(t.RichTextBox_Language_GetMaterialType, "1", t.Button_GetMaterialType)
            Assert.Equal("0:N/A;1:镀锌钢板;2:铝合金;3:工程塑料", t.RichTextBox_Typelist_GetMaterialType.Text)
            ask(t.RichTextBox_Language_GetWheelType, "2", t.Button_GetWheelType)
            Assert.Equal("0:N/A;1:Forward curved impeller;2:Backward curved impeller", t.RichTextBox_TypeList_GetWheelType.Text)
            ask(Nothing, "", t.Button_GetProductList)
            Assert.Equal("7", t.RichTextBox_return_GetProductList.Text)
            Assert.Equal("NVA-300-4D#NVA-300-4E#NVA-350-4E#NVB-250-2E#NVF-160-4E#NVP-400-EC#NVP-450-EC", t.RichTextBox_Result_GetProductlist.Text)
            ' The fields are requested in brackets and come back joined by "#" in the same order.
            t.RichTextBox_FieldList_GetProductInfo.Text = "[Voltage][Frequency][IPClass]"
            ask(t.RichTextBox_ProductName_GetProductInfo, "NVP-450-EC", t.Button_GetProductInfo)
            Assert.Equal("1", t.RichTextBox_Return_GetProductInfo.Text)
            Assert.StartsWith("400#50/60#IP", t.RichTextBox_ProductInfo_GetProductInfo.Text)
            ' NVA-300-4D has no tests of its own: its base type's come back.
            ask(t.RichTextBox_ProductName_GetProductTestInfo, "NVA-300-4D", t.Button_GetProductTestInfo)
            Assert.Equal("1", t.RichTextBox_Return_GetProductTestInfo.Text)
            Assert.StartsWith("2026111501#2026-11-15#Lab A#230#50#2.5#300#", t.RichTextBox_TestInfo.Text)
            ask(t.RichTextBox_TestID_GetTestInfoByID, "2026111503", t.Button_GetTestInfoByID)
            Assert.StartsWith("2026111503#NVB-250-2E#2026-11-15#", t.RichTextBox_TestInfo_GetTestInfoByID.Text)
            ask(t.RichTextBox_TestID_GetProductTestData, "2026111505", t.Button_GetProductTestData)
            Assert.StartsWith("202611150501#1.86#406#2524#0#600#", t.RichTextBox_TestData_GetProductTestData.Text)
            ' The return code equals the number of data rows under that test.
            Assert.Equal(Rows("select count(*) from TestData where [TestID]='2026111505'"), t.RichTextBox_Return_GetProductTestData.Text)
            ask(t.RichTextBox_ProductName_GetTechnicalData, "NVB-250-2E", t.Button_GetTechnicalData)
            Assert.Equal("230#50#260#1.18#2750#-20#50#70#6.8", t.RichTextBox_Result_GetTechnicalData.Text)
            ' Request terms are joined by "#"; MaxSize=420 leaves out the 450 model, so only one
            ' product matches.
            ask(t.RichTextBox_ReqStr_SearchProducts, "ProductType=6#MaxSize=420", t.Button_SearchProducts)
            Assert.Equal("NVP-400-EC", t.RichTextBox_ProductList_SearchProducts.Text)
            Assert.Equal("1", t.RichTextBox_Return_SearchProducts.Text)
            ' The graph type is set by hand because ask fills only the product name.
            t.RichTextBox_GrahType_GetGraph.Text = "1"
            ask(t.RichTextBox_ProductName_GetGraph, "NVP-400-EC", t.Button_GetGraph)
            ' On success this entry point returns 0, unlike the others, which return counts.
            Assert.Equal("0", t.RichTextBox_Return_GetGraph.Text)
            Assert.True(File.Exists(t.RichTextBox_GraphPathName_GetGraph.Text))
            Assert.NotNull(t.PictureBox_GetGraph.Image)
            ' Empty input makes the fan-grid calculation return -1 with an error text.
            ask(t.RichTextBox_INPUT_FanGrid, "", t.Button_CALC_FANGRID)
            Assert.Equal("-1", t.RichTextBox_RCODE_FanGrid.Text)
            Assert.NotEqual("", t.RichTextBox_ERR_FanGrid.Text)
        Finally
            t.Close()
        End Try
    End Sub
End Class
