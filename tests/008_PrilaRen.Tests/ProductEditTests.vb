Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Xunit

''' <summary>
''' The Admin edition's product jobs, tried from behind the edition gate: the product editor's
''' save as, rename, check marks, images, test info and data and base type, the delete of the
''' main window, and the picture library (Form_PicSelect), each read back from a fresh copy of the
''' shipped sample collection.
''' </summary>
Public Class ProductEditTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own GUID-named folder, and xUnit makes a new instance for every test,
    ''' so every test edits its own copy of the collection; Dispose deletes the whole folder.
    ''' </summary>
    Private ReadOnly m_Dir As String = Path.Combine(Path.GetTempPath(), "PrilaRenEdit" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Error text filled by the Class_MZProduct calls; Scalar and PhotoBytes put it in their
    ''' assertion messages, so a failed query says why.
    ''' </summary>
    Private ReadOnly m_Err As New StringBuilder(4000)
    ''' <summary>
    ''' Text of every message box the timer answered, in the order they appeared. Tests check it
    ''' with Single, Contains or Empty, so a message box nobody expected makes those checks fail.
    ''' </summary>
    Private ReadOnly m_Messages As New List(Of String)
    ''' <summary>
    ''' A Tick/Interval timer is the Windows Forms one. It ticks on the UI thread whenever a message
    ''' loop pumps, including the loop a modal dialog runs inside PerformClick, and that is how
    ''' dialogs opened by a button get answered.
    ''' </summary>
    Private ReadOnly m_Answer As New Timer With {.Interval = 100}
    ''' <summary>What the dialogs that open are answered with, by dialog type.</summary>
    Private ReadOnly m_Answers As New Dictionary(Of Type, Action(Of Form))
    ''' <summary>The file a file dialog is answered with.</summary>
    Private m_File As String
    ''' <summary>The button message boxes are answered with.</summary>
    Private m_Reply As String = "OK"
    ''' <summary>
    ''' Read before the constructor sets "Admin", so Dispose can give the edition back to the tests
    ''' that run after this class.
    ''' </summary>
    Private ReadOnly m_VerType As Object = g_VerType
    ''' <summary>
    ''' Values the g_Graph_ globals held before this test, keyed by field, so Dispose can restore
    ''' them after the constructor clears them.
    ''' </summary>
    Private ReadOnly m_Graphs As New Dictionary(Of FieldInfo, Object)

    ''' <summary>
    ''' The order matters: the collection path is switched before LoadAllTypes, so what that loads
    ''' comes from the copy. The picture globals are saved before they are cleared, and the edition
    ''' is raised to Admin last.
    ''' </summary>
    Public Sub New()
        ProgramTests.Start()
        AddHandler m_Answer.Tick, AddressOf Answer
        m_Answer.Start()
        ' The next line opens MZFan.db inside m_Dir, so every write a test makes lands in the copy
        ' and never in the data folder Dispose points back to.
        ProgramTests.CopyScripts(m_Dir)
        ' SET_DBPATHNAME returns 0 on success; any other value stops the test here, before it
        ' could touch another database.
        Assert.Equal(0, Class_MZProduct.SET_DBPATHNAME(Path.Combine(m_Dir, "MZFan.db"), m_Err))
        ' Runs after the path switch, so the types it loads belong to the copy just opened.
        LoadAllTypes()
        ' The picture library keeps what it read in globals: this collection starts without them.
        For Each f As FieldInfo In GetType(Class_MZProduct).Assembly.GetType("PrilaRen.MyGlobal").GetFields().Where(Function(g) g.Name.StartsWith("g_Graph_"))
            ' MyGlobal's fields are reached by reflection on the product assembly; each g_Graph_
            ' field's current value is stored before the loop below clears them.
            m_Graphs(f) = f.GetValue(Nothing)
        Next
        ' Kinds 1 to 5 are cleared, so the picture library reads its pictures from this copy and
        ' not from what an earlier test left behind.
        For t As Integer = 1 To 5
            GraphPreloadClear(t)
        Next
        ' Admin-only buttons check this global, so the editor, the delete and the picture library
        ' screens all run with Admin rights.
        g_VerType = "Admin"
    End Sub

    ''' <summary>
    ''' The timer stops first, so no tick clicks or closes a form while the globals and the
    ''' collection path are being put back.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_Answer.Stop()
        ' Restores the edition and the picture globals saved by the constructor. The main window
        ' and these globals are shared with the other test classes.
        g_VerType = m_VerType
        For Each g In m_Graphs
            g.Key.SetValue(Nothing, g.Value)
        Next
        ' Points the program back at the shipped collection under the base directory; the return
        ' code is not checked here.
        Class_MZProduct.SET_DBPATHNAME(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "MZFan.db"), m_Err)
        ' The shared main window still lists products of the deleted copy, some of them renamed or
        ' deleted, so the list is emptied.
        g_MainWin.ListView_result.Items.Clear()
        Directory.Delete(m_Dir, True)
    End Sub

    ''' <summary>
    ''' Answers message boxes (noting their text), file dialogs and the dialogs a test set an answer
    ''' for. Buttons are pressed after the tick, so a box they open is answered by the next one.
    ''' </summary>
    Private Sub Answer(sender As Object, e As EventArgs)
        ' The list is copied with ToList because clicking or closing a form changes
        ' Application.OpenForms while the loop is still running.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' A form that is not visible is skipped: it is either not on screen yet or already
            ' hidden, and clicking in it would answer nothing.
            If Not f.Visible Then Continue For
            Dim buttons As List(Of Button) = AllControls(f).OfType(Of Button)().ToList()
            ' Message boxes are recognised by the name of their form type. Their buttons are
            ' pressed at once with PerformClick, not posted through Click.
            If f.GetType().Name = "MessageBoxForm" Then
                m_Messages.Add(ProgramTests.MessageText(f))
                ' m_Reply is compared with the '&' mnemonics removed. If there is no such button,
                ' OK or Yes is pressed instead; with the default "OK" on a Yes/No box that means
                ' Yes. A box with neither button is simply closed.
                Dim b As Button = buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = m_Reply)
                If b Is Nothing Then b = buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = "OK" OrElse x.Text.Replace("&", "") = "Yes")
                If b IsNot Nothing Then b.PerformClick() Else f.Close()
            ElseIf f.Modal AndAlso m_Answers.ContainsKey(f.GetType()) Then
                m_Answers(f.GetType())(f)
            ElseIf f.Modal AndAlso m_File IsNot Nothing AndAlso buttons.Any(Function(b) b.Text.Replace("&", "") = "Open") Then
                ' The editable drop-down combo is the file name box; typing the full path into it
                ' and pressing Open picks that file.
                AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = m_File
                Click(buttons.First(Function(b) b.Text.Replace("&", "") = "Open"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The parent itself is left out, and the tree is walked lazily: each enumeration reads the
    ''' controls as they are at that moment, so a later call sees buttons added since.
    ''' </summary>
    Private Shared Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Answers dialog T: Fill fills it in and OK is pressed; once the label Hint shows why that was
    ''' refused, its text is kept and Cancel pressed. Returns what was kept, Nothing until the dialog opens.
    ''' </summary>
    Private Function Refusal(Of T As Form)(ByVal Fill As Action(Of T), ByVal Hint As Func(Of T, Label)) As Func(Of String)
        ' kept holds the state across ticks: Nothing means the dialog has not opened yet, "" means
        ' it was filled and OK was posted, any other text is the refusal. The dialog stays open
        ' after a refused OK, so a later tick finds the hint and presses Cancel.
        Dim kept As String = Nothing
        m_Answers(GetType(T)) = Sub(f)
                                    Dim d As T = CType(f, T)
                                    ' Buttons are looked up by control name, not by caption, so
                                    ' this works whatever language the captions are shown in.
                                    Dim press = Sub(Name As String) Click(AllControls(f).OfType(Of Button)().First(Function(b) b.Name = Name))
                                    If kept Is Nothing Then
                                        kept = ""
                                        Fill(d)
                                        press("OK_Button")
                                    ElseIf Hint(d).Text <> "" Then
                                        kept = Hint(d).Text
                                        press("Cancel_Button")
                                    End If
                                End Sub
        ' The closure reads kept when it is called. A test calls it after the button that opened
        ' the dialog has returned, when the dialog has already been cancelled.
        Return Function() kept
    End Function

    ''' <summary>Presses a button once the current event is done.</summary>
    Private Shared Sub Click(ByVal Button As Button)
        ' BeginInvoke puts the click in the UI message queue, so it runs after the tick handler
        ' has returned. A modal dialog the click opens then runs its own loop outside the handler.
        Button.BeginInvoke(New Action(AddressOf Button.PerformClick))
    End Sub

    ''' <summary>
    ''' GetProductInfoByName must return more than 0; otherwise the assertion fails with the message
    ''' it wrote into msg.
    ''' </summary>
    Private Shared Function Info(ByVal Name As String) As Class_MZProduct.ProductExtendInfo
        Dim p As Class_MZProduct.ProductExtendInfo
        Dim msg As String = ""
        Assert.True(g_MZFan.GetProductInfoByName(Name, p, msg) > 0, msg)
        Return p
    End Function

    ''' <summary>The first field of the first row of a query on the collection.</summary>
    Private Function Scalar(ByVal Sql As String) As String
        ' The result text is cut at the first ';' and then at the first '#', which leaves the
        ' leading value. A query that matches no row gives "", which the tests read as the row
        ' being gone.
        Dim r As New StringBuilder(4000)
        ' EXEC_CMD with mode 0 must return 0 or more; a negative result fails with the text it
        ' wrote into m_Err.
        Assert.True(Class_MZProduct.EXEC_CMD(0, Sql, r, m_Err) >= 0, m_Err.ToString())
        Return r.ToString().Split(";"c)(0).Split("#"c)(0)
    End Function

    Private Function PhotoBytes(ByVal ID As Integer) As Byte()
        Dim r As New StringBuilder("PhotoBytes")
        ' r goes in holding "PhotoBytes" and comes back holding a file path, and that file's bytes
        ' are returned. Mode 4 must report exactly 1, so a missing PhotoID fails here.
        Assert.Equal(1, Class_MZProduct.EXEC_CMD(4, "select [PhotoData] from FanPhotoLib where [PhotoID]=" & ID, r, m_Err))
        Return File.ReadAllBytes(r.ToString())
    End Function

    ''' <summary>A new PNG file of the given width.</summary>
    Private Function NewPng(ByVal Width As Integer) As String
        ' The file is named after its width, so two pictures of different widths in one test do
        ' not overwrite each other. The width is what tells the images apart, for example 50 for
        ' the picture shown after a replace.
        Dim png As String = Path.Combine(m_Dir, "pic" & Width & ".png")
        Using b As New Bitmap(Width, 30)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        Return png
    End Function

    ''' <summary>
    ''' The product found by name and selected in the main window's list, and its editor opened
    ''' with what Main's "EditProduct" worker reads for it.
    ''' </summary>
    Private Function OpenEditor(ByVal Name As String) As Dialog_ProductEdit
        ' The product is selected in the main list first, because the editor's save, rename and
        ' check update that selected item.
        SelectInList(Name)
        Dim data As New Class_MZProduct.ProductAllData
        Dim msg As String = ""
        Assert.True(g_MZFan.GetProductInfoByName(Name, data.ProductInfo, msg) > 0, msg)
        ' Test info is looked up by name and product type; its result is not checked, so a product
        ' with no tests still opens.
        g_MZFan.GetProductTestInfoData(Name, data.ProductInfo.BaseInfo.ProductType, data.TestInfoData, msg)
        ' Show is used rather than ShowDialog, so the test keeps control and presses the editor's
        ' buttons itself. DoEvents lets the editor's load handling run before the test reads its
        ' boxes.
        Dim ed As New Dialog_ProductEdit(data.ProductInfo, data.TestInfoData)
        ed.Show()
        Application.DoEvents()
        Return ed
    End Function

    Private Shared Sub SelectInList(ByVal Name As String)
        ' The box is cleared first, so setting Name changes the text even when the same search is
        ' already typed in.
        g_MainWin.TextBox_ProductName.Text = ""
        g_MainWin.TextBox_ProductName.Text = Name
        Dim found As List(Of String) = ProgramTests.Query(g_MainWin.Button_NameSearch)
        ' Query returns the listed names in list order, and IndexOf picks the exact name among
        ' partial matches. A name that is not listed gives -1, and that makes Items throw.
        g_MainWin.ListView_result.Items(found.IndexOf(Name)).Selected = True
    End Sub

    Private Shared Sub DoubleClick(ByVal List As ListView, ByVal Index As Integer)
        ' The row is selected first because the DoubleClick handlers act on the selection.
        ' OnDoubleClick is protected, so reflection raises the event without any mouse input.
        List.Items(Index).Selected = True
        List.GetType().GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(List, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ProductIsSavedAsANewModel()
        ' The editor is closed in Finally even when an assertion fails, so no open form is left
        ' behind for the timer or for the next test.
        Dim ed As Dialog_ProductEdit = OpenEditor("NVP-400-EC")
        Try
            m_Answers(GetType(Dialog_SaveAs)) = Sub(f)
                                                    Dim d As Dialog_SaveAs = CType(f, Dialog_SaveAs)
                                                    d.TextBox_ProductName.Text = "NVP-400-EC-S"
                                                    Click(d.OK_Button)
                                                End Sub
            ' PerformClick returns only after the modal Save As dialog has been answered and
            ' closed, so the assertions after it see the stored result.
            ed.Button_SaveAs.PerformClick()
            Assert.Equal("NVP-400-EC-S", ed.TextBox_ProductName.Text)
            Dim copy As Class_MZProduct.ProductExtendInfo = Info("NVP-400-EC-S")
            Assert.Equal(400, copy.BaseInfo.ProductSize)
            Assert.Equal("EC plug fan with bracket and panel", copy.BaseInfo.Memo)
            Assert.Contains("Created from NVP-400-EC", copy.BaseInfo.ChangeLog)
            ' The original keeps its size 400, which shows that Save As added a row instead of
            ' changing the old one.
            Assert.Equal(400, Info("NVP-400-EC").BaseInfo.ProductSize)
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AxialProductSavedWithANewWeightKeepsItsGuards()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVA-300-4E")
        ed.TextBox_Weight.Text = "3.6"
        ed.Button_Save.PerformClick()
        ' Set before closing, so any question the editor asks on closing is answered No. The
        ' messages seen end up in the assertion message below.
        m_Reply = "No"
        ed.Close()
        Dim p As Class_MZProduct.ProductBaseInfo = Info("NVA-300-4E").BaseInfo
        Assert.Equal(3.6, CDbl(p.Weight))
        ' The stored guard values 3, 1 and 0 must survive a save that only changed the weight.
        Assert.Equal({3, 1, 0}, {p.MaskType, p.SquarePlate, p.RoundNozzle})
        ' Nothing was left unsaved to ask about on closing.
        Assert.False(ed.Visible, String.Join(" | ", m_Messages))
    End Sub

    <Fact>
    Public Sub SizeBeyondTheIntegerRangeIsRefusedWithAHint()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVP-400-EC")
        Try
            ' 99999999999 is above Int32.MaxValue (2147483647), so the size cannot be held as an
            ' integer; the save is refused with a hint and the stored size stays 400.
            ed.TextBox_Size.Text = "99999999999"
            ed.Button_Save.PerformClick()
            Assert.Equal(Class_LanguageString.LangConv("Dialog_ProductEdit", "0578", ""), ed.Label_Hint.Text)
            Assert.Equal(400, Info("NVP-400-EC").BaseInfo.ProductSize)
        Finally
            ' The value is put back before closing, so the editor closes holding a valid size.
            ed.TextBox_Size.Text = "400"
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CentrifugalProductSavedWithANewWeightKeepsItsBladeCount()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVP-400-EC")
        Try
            ed.TextBox_Weight.Text = "7.5"
            ed.Button_Save.PerformClick()
            Dim p As Class_MZProduct.ProductBaseInfo = Info("NVP-400-EC").BaseInfo
            Assert.Equal(7.5, CDbl(p.Weight))
            ' A centrifugal model's blade count, 7 here, must not be lost by a save that only
            ' changed the weight.
            Assert.Equal(7, p.BladesCount)
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SaveAsAnExistingNameIsRefused()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVP-400-EC")
        Try
            ' NVP-450-EC already exists, so the dialog refuses it and shows a hint. The editor
            ' keeps the old name, and NVP-450-EC keeps its own power of 1150.
            Dim hint As Func(Of String) = Refusal(Of Dialog_SaveAs)(Sub(d) d.TextBox_ProductName.Text = "NVP-450-EC", Function(d) d.Label_Hint)
            ed.Button_SaveAs.PerformClick()
            Assert.NotEqual("", hint())
            Assert.Equal("NVP-400-EC", ed.TextBox_ProductName.Text)
            Assert.Equal(1150.0, CDbl(Info("NVP-450-EC").BaseInfo.Power))
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ProductIsRenamedWithItsTestsAndTheModelsBasedOnIt()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVA-300-4E")
        Try
            ' Rename makes the name box editable; the new name is written when Save is pressed.
            ed.Button_Rename.PerformClick()
            Assert.True(ed.TextBox_ProductName.Enabled)
            ed.TextBox_ProductName.Text = "NVA-300-4F"
            ed.Button_Save.PerformClick()
            ' After the rename, the old name has no FanInfo row, the test 2026111501 belongs to
            ' the new name, the checked flag stays 1, and NVA-300-4D, which is based on this
            ' model, points to the new name.
            Assert.Equal("", Scalar("select [ProductName] from FanInfo where [ProductName]='NVA-300-4E'"))
            Assert.Equal(300, Info("NVA-300-4F").BaseInfo.ProductSize)
            Assert.Equal("NVA-300-4F", Scalar("select [ProductName] from TestInfo where [TestID]='2026111501'"))
            Assert.Equal("1", Scalar("select [IsChecked] from FanExtInfo where [ProductName]='NVA-300-4F'"))
            Assert.Equal("NVA-300-4F", Scalar("select [BaseType] from FanExtInfo where [ProductName]='NVA-300-4D'"))
            ' SubItems(1) is the name column, so the main list's selected row shows the new name
            ' without a new search.
            Assert.Equal("NVA-300-4F", g_MainWin.ListView_result.SelectedItems(0).SubItems(1).Text)
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UncheckedProductIsDeletedWithItsTests()
        SelectInList("NVF-160-4E")
        ' Answers the delete confirmation with Yes. DelProductInfo acts on the row selected in the
        ' main list.
        m_Reply = "Yes"
        g_MainWin.DelProductInfo()
        Assert.Equal("", Scalar("select [ProductName] from FanInfo where [ProductName]='NVF-160-4E'"))
        Assert.Equal("", Scalar("select [ProductName] from FanExtInfo where [ProductName]='NVF-160-4E'"))
        ' The product's tests and their data rows go with it; test 2026111504 belongs to this
        ' product in the sample.
        Assert.Equal("0", Scalar("select count(*) from TestInfo where [ProductName]='NVF-160-4E'"))
        Assert.Equal("0", Scalar("select count(*) from TestData where [TestID]='2026111504'"))
        Assert.Equal(0, g_MainWin.ListView_result.Items.Cast(Of ListViewItem)().Count(Function(i) i.SubItems(1).Text = "NVF-160-4E"))
    End Sub

    <Fact>
    Public Sub CheckedProductIsNotDeleted()
        SelectInList("NVP-450-EC")
        ' Yes would confirm a delete if one were asked for. Single() proves that only one box
        ' appeared: the refusal.
        m_Reply = "Yes"
        g_MainWin.DelProductInfo()
        Assert.Equal(Class_LanguageString.LangConv("Main", "0089", ""), m_Messages.Single())
        Assert.Equal("NVP-450-EC", Scalar("select [ProductName] from FanInfo where [ProductName]='NVP-450-EC'"))
    End Sub

    ''' <summary>The password dialog answered with Password, or cancelled when it is Nothing.</summary>
    Private Sub AnswerPassword(ByVal Password As String)
        m_Answers(GetType(Dialog_Password)) = Sub(f)
                                                  Dim d As Dialog_Password = CType(f, Dialog_Password)
                                                  ' In a one-line If, both the Click and the Return
                                                  ' run only when Password is Nothing.
                                                  If Password Is Nothing Then Click(d.Cancel_Button) : Return
                                                  d.TextBox_Password.Text = Password
                                                  Click(d.OK_Button)
                                              End Sub
    End Sub

    <Fact>
    Public Sub ProductIsMarkedCheckedAndUncheckedWithThePassword()
        ' Its stored ErP and the guards its type has not are stored blank and 0, which the editor
        ' reads as N/A and 99: that change is saved first, and the product opened again.
        Dim ed As Dialog_ProductEdit = OpenEditor("NVF-160-4E")
        ed.Button_Save.PerformClick()
        ed.Close()
        ed = OpenEditor("NVF-160-4E")
        Try
            ' The answer stays in m_Answers, so it also serves any later password dialog in this
            ' test.
            AnswerPassword("YOUR_PASSWORD")
            ed.Button_Checked.PerformClick()
            ' The same check as the next one, but with the messages seen as the failure text, so a
            ' refused password or an error box shows up in the report.
            Assert.True("1" = Scalar("select [IsChecked] from FanExtInfo where [ProductName]='NVF-160-4E'"), String.Join(" | ", m_Messages))
            Assert.Equal("1", Scalar("select [IsChecked] from FanExtInfo where [ProductName]='NVF-160-4E'"))
            Assert.Contains("Data confirmed.", Info("NVF-160-4E").BaseInfo.ChangeLog)
            ' The main list colours the product's row black when it is checked and red when it is
            ' not.
            Assert.Equal(Color.Black, g_MainWin.ListView_result.SelectedItems(0).ForeColor)
            Assert.Equal(Class_LanguageString.LangConv("Dialog_ProductEdit", "0536", ""), ed.Label_IsChecked.Text)
            ' The second press takes the check away; Yes confirms that, and the stored password
            ' answer handles the dialog again if it is asked.
            m_Reply = "Yes"
            ed.Button_Checked.PerformClick()
            Assert.Equal("0", Scalar("select [IsChecked] from FanExtInfo where [ProductName]='NVF-160-4E'"))
            Assert.Contains("Data confirmation cancelled.", Info("NVF-160-4E").BaseInfo.ChangeLog)
            Assert.Equal(Color.Red, g_MainWin.ListView_result.SelectedItems(0).ForeColor)
            ' Any box that mentions an exception or an index fails the test, even if the flag was
            ' stored.
            Assert.Empty(m_Messages.Where(Function(m) m.Contains("Exception") OrElse m.Contains("index")))
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancelledPasswordForACheckedProductLeavesTheWaitCursorOff()
        SelectInList("NVP-450-EC")
        AnswerPassword(Nothing)
        Dim done As Boolean = False
        ' Completion of the main window's read worker marks the end of the edit request; Pump runs
        ' the message loop until it is set.
        Dim completed As ComponentModel.RunWorkerCompletedEventHandler = Sub() done = True
        AddHandler g_MainWin.BGW_ReadData.RunWorkerCompleted, completed
        Try
            g_MainWin.EditProductInfo()
            ProgramTests.Pump(Function() done)
            ' Cancelling the password must leave no wait cursor on the main window and no editor
            ' open.
            Assert.Same(Cursors.Default, g_MainWin.Cursor)
            Assert.False(Application.OpenForms.OfType(Of Dialog_ProductEdit)().Any())
        Finally
            ' g_MainWin is shared across tests, so the handler is removed; otherwise it would stay
            ' attached to the worker.
            RemoveHandler g_MainWin.BGW_ReadData.RunWorkerCompleted, completed
        End Try
    End Sub

    <Fact>
    Public Sub PasswordsAreTheOnesOfTheSettingsFile()
        ' The settings file is read and then written back in Finally, so the passwords set here do
        ' not reach other tests.
        Dim keep As String = File.ReadAllText(g_CFGFile)
        SelectInList("NVP-450-EC")
        Dim done As Boolean = False
        Dim completed As ComponentModel.RunWorkerCompletedEventHandler = Sub() done = True
        AddHandler g_MainWin.BGW_ReadData.RunWorkerCompleted, completed
        Try
            Class_Function.SetSettingStr("OPTIONS", "AdminPassword", "Fans-2027", g_CFGFile)
            Class_Function.SetSettingStr("OPTIONS", "CheckPassword", "Check-2027", g_CFGFile)
            ' A refused password is answered with Cancel.
            Dim given As Boolean = False
            ' The first password dialog gets the admin password. While an editor is open it gets
            ' the check password instead. Any dialog after that is cancelled until the flag is
            ' reset, so a refused password cannot loop.
            m_Answers(GetType(Dialog_Password)) = Sub(f)
                                                      Dim d As Dialog_Password = CType(f, Dialog_Password)
                                                      If given Then Click(d.Cancel_Button) : Return
                                                      given = True
                                                      d.TextBox_Password.Text = If(Application.OpenForms.OfType(Of Dialog_ProductEdit)().Any(), "Check-2027", "Fans-2027")
                                                      Click(d.OK_Button)
                                                  End Sub
            ' Editing the checked product: its editor opens, there its check is cancelled, then it is closed.
            Dim opened As Boolean = False
            Dim revoked As Boolean = False
            ' The editor opens modally here, so this runs on every tick. The first run posts the
            ' Checked press with m_Reply Yes and resets given for the password that press asks
            ' for; revoked is set only after that press returns, and the next tick closes the
            ' editor.
            m_Answers(GetType(Dialog_ProductEdit)) = Sub(f)
                                                         If revoked Then f.Close()
                                                         If opened Then Return
                                                         opened = True
                                                         given = False
                                                         m_Reply = "Yes"
                                                         f.BeginInvoke(New Action(Sub()
                                                                                      CType(f, Dialog_ProductEdit).Button_Checked.PerformClick()
                                                                                      revoked = True
                                                                                  End Sub))
                                                     End Sub
            g_MainWin.EditProductInfo()
            ProgramTests.Pump(Function() done)
            Assert.True(opened, String.Join(" | ", m_Messages))
            Assert.Equal("0", Scalar("select [IsChecked] from FanExtInfo where [ProductName]='NVP-450-EC'"))
        Finally
            RemoveHandler g_MainWin.BGW_ReadData.RunWorkerCompleted, completed
            ' The global is cleared, so the admin password given in this test is not taken as
            ' already confirmed in the next one.
            g_AdminConfirmed = False
            File.WriteAllText(g_CFGFile, keep)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPasswordLeavesTheProductUnchecked()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVF-160-4E")
        Try
            Dim tries As Integer = 0
            m_Answers(GetType(Dialog_Password)) = Sub(f)
                                                      Dim d As Dialog_Password = CType(f, Dialog_Password)
                                                      tries += 1
                                                      ' The first call tries a wrong password. Later calls
                                                      ' do nothing until the wrong-password message has
                                                      ' been noted, then they cancel, so the dialog is not
                                                      ' cancelled before the refusal is shown.
                                                      If tries = 1 Then
                                                          d.TextBox_Password.Text = "guess"
                                                          Click(d.OK_Button)
                                                      ElseIf m_Messages.Contains(Class_LanguageString.LangConv("Dialog_Password", "0511", "")) Then
                                                          Click(d.Cancel_Button)
                                                      End If
                                                  End Sub
            ed.Button_Checked.PerformClick()
            Assert.Equal("0", Scalar("select [IsChecked] from FanExtInfo where [ProductName]='NVF-160-4E'"))
            Assert.Equal(Class_LanguageString.LangConv("Dialog_ProductEdit", "0538", ""), ed.Label_IsChecked.Text)
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EditorImportsAPhotoAndPicksAndReplacesOneFromTheLibrary()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVP-400-EC")
        Try
            ' A button clicks only while its tab is shown.
            ed.TabControl_Product.SelectTab(ed.TabPage_Photo)
            ' Import: a new picture in the library, saved with the product.
            m_File = NewPng(40)
            ed.Button_ImportPhoto.PerformClick()
            ' The sample library holds pictures 1 and 2, so the imported picture gets ID 3. The
            ' messages are the failure text if it does not.
            Assert.True("3" = ed.TextBox_PhotoID.Text, String.Join(" | ", m_Messages))
            ed.Button_Save.PerformClick()
            Assert.Equal(3, CInt(Info("NVP-400-EC").BaseInfo.PhotoID))
            ' Saving the product stores ID 3, and the library row holds exactly the bytes of the
            ' imported file.
            Assert.Equal(File.ReadAllBytes(m_File), PhotoBytes(3))
            ' Pick: the library's photo 1.
            m_Answers(GetType(Form_PicSelect)) = Sub(f)
                                                     Dim p As Form_PicSelect = CType(f, Form_PicSelect)
                                                     ' The picker's items are labelled with their IDs;
                                                     ' item "1" is selected before YES is posted.
                                                     p.ListView_Pic.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "1").Selected = True
                                                     Click(p.Button_YES)
                                                 End Sub
            ed.Button_SelectPhoto.PerformClick()
            Assert.Equal("1", ed.TextBox_PhotoID.Text)
            ed.Button_Save.PerformClick()
            Assert.Equal(1, CInt(Info("NVP-400-EC").BaseInfo.PhotoID))
            ' Replace: photo 1, shared with other models, takes a new file.
            m_File = NewPng(50)
            ' Replacing writes the new file into library row 1 itself, so every model using photo
            ' 1 gets the 50-pixel-wide image, and the editor shows it too.
            ed.Button_ChangePhoto.PerformClick()
            Assert.Equal(File.ReadAllBytes(m_File), PhotoBytes(1))
            Assert.Equal(50, ed.PictureBox_Photo.Image.Width)
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PhotoIDBeyondTheIntegerRangeIsRefusedWithAMessage()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVP-400-EC")
        Dim id As String = ed.TextBox_PhotoID.Text
        Try
            ed.TabControl_Product.SelectTab(ed.TabPage_Photo)
            ' 99999999999 exceeds Int32.MaxValue, so the replace is refused with exactly one
            ' message. The old ID is put back before closing.
            ed.TextBox_PhotoID.Text = "99999999999"
            ed.Button_ChangePhoto.PerformClick()
            Assert.Equal(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""), m_Messages.Single())
        Finally
            ed.TextBox_PhotoID.Text = id
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TestInfoIsEditedAndStored()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVA-300-4E")
        Try
            m_Answers(GetType(Dialog_TestInfoEdit)) = Sub(f)
                                                          Dim d As Dialog_TestInfoEdit = CType(f, Dialog_TestInfoEdit)
                                                          d.TextBox_Tester.Text = "Lab B"
                                                          d.TextBox_Temperature.Text = "23"
                                                          Click(d.OK_Button)
                                                      End Sub
            ed.TabControl_Product.SelectTab(ed.TabPage_AirFlow)
            ' The first test is double-clicked to open its edit dialog, which the answer above
            ' fills in and confirms.
            DoubleClick(ed.ListView_TestInfo, 0)
            Assert.Equal("Lab B", Scalar("select [Tester] from TestInfo where [TestID]='2026111501'"))
            Assert.Equal("23", Scalar("select [Temperature] from TestInfo where [TestID]='2026111501'"))
            ' The date goes back as the culture writes it, and reads back as the same day.
            Assert.Equal(#11/15/2026#, CDate(Scalar("select [TestDate] from TestInfo where [TestID]='2026111501'")))
            ' SubItems(2) is the tester column; the list shows the stored value without being
            ' reopened.
            Assert.Equal("Lab B", ed.ListView_TestInfo.Items(0).SubItems(2).Text)
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TestInfoThatIsNotStoredIsReportedAndNotTaken()
        ' This SQLite trigger aborts every update of TestInfo with the text 'locked', so the
        ' dialog's save must fail. It only exists in this test's copy; the return code is not
        ' checked.
        Class_MZProduct.EXEC_CMD(1, "create trigger Locked before update on TestInfo begin select raise(abort, 'locked'); end", New StringBuilder(), m_Err)
        Dim ed As Dialog_ProductEdit = OpenEditor("NVA-300-4E")
        Try
            Dim pressed As Boolean = False
            m_Answers(GetType(Dialog_TestInfoEdit)) = Sub(f)
                                                          Dim d As Dialog_TestInfoEdit = CType(f, Dialog_TestInfoEdit)
                                                          ' After a failed save the dialog stays open. Later
                                                          ' ticks wait until the error box has been noted,
                                                          ' then cancel.
                                                          If pressed Then
                                                              If m_Messages.Any() Then Click(d.Cancel_Button)
                                                              Return
                                                          End If
                                                          pressed = True
                                                          d.TextBox_Tester.Text = "Lab B"
                                                          Click(d.OK_Button)
                                                      End Sub
            ed.TabControl_Product.SelectTab(ed.TabPage_AirFlow)
            DoubleClick(ed.ListView_TestInfo, 0)
            Assert.Contains("locked", m_Messages.Single())
            ' The list must not show a tester that was never stored.
            Assert.NotEqual("Lab B", ed.ListView_TestInfo.Items(0).SubItems(2).Text)
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TestDataRowIsEditedAndStored()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVA-300-4E")
        Try
            ed.TabControl_Product.SelectTab(ed.TabPage_AirFlow)
            ed.ListView_TestInfo.Items(0).Selected = True
            ' The first test is selected and Click is raised by reflection, so the editor loads
            ' that test's data rows; the sample has 6 of them.
            ed.ListView_TestInfo.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ed.ListView_TestInfo, {EventArgs.Empty})
            Assert.Equal(6, ed.ListView_TestData.Items.Count)
            m_Answers(GetType(Dialog_TestDataEdit)) = Sub(f)
                                                          Dim d As Dialog_TestDataEdit = CType(f, Dialog_TestDataEdit)
                                                          d.TextBox_Airflow.Text = "520"
                                                          d.TextBox_StPressure.Text = "108"
                                                          Click(d.OK_Button)
                                                      End Sub
            ' The second data row is double-clicked; its edit dialog gets a new airflow and static
            ' pressure.
            DoubleClick(ed.ListView_TestData, 1)
            Assert.Equal("520", Scalar("select [AirFlow] from TestData where [TestDataID]='202611150102'"))
            Assert.Equal("108", Scalar("select [StaticPressure] from TestData where [TestDataID]='202611150102'"))
            ' Current, which the dialog did not change, keeps its stored 0.33.
            Assert.Equal("0.33", Scalar("select [Current] from TestData where [TestDataID]='202611150102'"))
            ' SubItems(6) is the airflow column, updated in place.
            Assert.Equal("520", ed.ListView_TestData.Items(1).SubItems(6).Text)
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BaseTypeIsSetAndItsTestsShown()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVA-300-4D")
        Try
            ' NVA-300-4D is based on NVA-300-4E, so the editor shows that model's test 2026111501
            ' as its own.
            Assert.Equal("NVA-300-4E", ed.TextBox_BaseType.Text)
            Assert.Equal("2026111501", ed.ListView_TestInfo.Items(0).Text)
            m_Answers(GetType(Dialog_SetBaseType)) = Sub(f)
                                                         Dim d As Dialog_SetBaseType = CType(f, Dialog_SetBaseType)
                                                         d.TextBox_BaseType.Text = "NVA-350-4E"
                                                         Click(d.OK_Button)
                                                     End Sub
            ed.TabControl_Product.SelectTab(ed.TabPage_AirFlow)
            ed.Button_SetBase.PerformClick()
            Assert.Equal("NVA-350-4E", Scalar("select [BaseType] from FanExtInfo where [ProductName]='NVA-300-4D'"))
            Assert.Equal("NVA-350-4E", ed.TextBox_BaseType.Text)
            ' After the base is set, the test list switches to NVA-350-4E's test 2026111502.
            Assert.Equal("2026111502", ed.ListView_TestInfo.Items(0).Text)
        Finally
            ed.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BaseTypeWithoutTestsIsRefused()
        Dim ed As Dialog_ProductEdit = OpenEditor("NVA-300-4D")
        Try
            ' Refusal fills in NVP-500-XX and returns the dialog's hint; the stored base type must
            ' stay NVA-300-4E.
            Dim hint As Func(Of String) = Refusal(Of Dialog_SetBaseType)(Sub(d) d.TextBox_BaseType.Text = "NVP-500-XX", Function(d) d.Label_Hint)
            ed.TabControl_Product.SelectTab(ed.TabPage_AirFlow)
            ed.Button_SetBase.PerformClick()
            Assert.Equal(Class_LanguageString.LangConv("Dialog_SetBaseType", "1011", ""), hint())
            Assert.Equal("NVA-300-4E", Scalar("select [BaseType] from FanExtInfo where [ProductName]='NVA-300-4D'"))
        Finally
            ed.Close()
        End Try
    End Sub

    ''' <summary>The photo library's picker, opened on its first page with the item of ID selected.</summary>
    Private Function OpenPhotoLibrary(ByVal ID As String) As Form_PicSelect
        ' The picker is shown without ShowDialog, so the timer's modal-only answers leave it
        ' alone. DoEvents fills its list, and First throws if no item has the ID.
        Dim pick As New Form_PicSelect(1, New Size(100, 100))
        pick.Show()
        Application.DoEvents()
        pick.ListView_Pic.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = ID).Selected = True
        Return pick
    End Function

    <Fact>
    Public Sub LibraryPictureIsReplaced()
        Dim pick As Form_PicSelect = OpenPhotoLibrary("2")
        Try
            m_File = NewPng(60)
            ' The change menu opens a file dialog, and the timer answers it with m_File. Picture
            ' 2's bytes are replaced while the picture count stays 2.
            pick.ToolStripMenuItem_change.PerformClick()
            Assert.Equal(File.ReadAllBytes(m_File), PhotoBytes(2))
            Assert.Equal(2, pick.ListView_Pic.Items.Count)
            ' The list is ordered 1, 2, so entry 1 of g_Graph_Photo is picture 2, and it now names
            ' the new file.
            Assert.Equal(m_File, g_Graph_Photo(1).GraphFile)
        Finally
            pick.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LibraryPictureIsRenumberedWithTheProductsUsingIt()
        Dim pick As Form_PicSelect = OpenPhotoLibrary("2")
        Try
            ' Picture 2, used by NVP-400-EC, is renumbered 7. The library row and the product's
            ' PhotoID follow, and so does the item's label.
            m_Answers(GetType(Dialog_ChangeGraphID)) = Sub(f)
                                                           Dim d As Dialog_ChangeGraphID = CType(f, Dialog_ChangeGraphID)
                                                           d.TextBox_ID.Text = "7"
                                                           Click(d.OK_Button)
                                                       End Sub
            pick.ToolStripMenuItem_ChangeID.PerformClick()
            Assert.Equal("", Scalar("select [PhotoID] from FanPhotoLib where [PhotoID]=2"))
            Assert.Equal("Photo of axial fan (EC)", Scalar("select [PhotoDesc] from FanPhotoLib where [PhotoID]=7"))
            Assert.Equal(7, CInt(Info("NVP-400-EC").BaseInfo.PhotoID))
            Assert.Equal("7", pick.ListView_Pic.Items(1).Text)
        Finally
            pick.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LibraryPictureIsNotRenumberedOntoAnIDInUse()
        Dim pick As Form_PicSelect = OpenPhotoLibrary("2")
        Try
            ' ID 1 is already in use, so the dialog refuses it with the text of Label_ErrInfo, and
            ' the product keeps ID 2.
            Dim hint As Func(Of String) = Refusal(Of Dialog_ChangeGraphID)(Sub(d) d.TextBox_ID.Text = "1", Function(d) d.Label_ErrInfo)
            pick.ToolStripMenuItem_ChangeID.PerformClick()
            Assert.Equal(Class_LanguageString.LangConv("Dialog_ChangeGraphID", "0502", ""), hint())
            Assert.Equal(2, CInt(Info("NVP-400-EC").BaseInfo.PhotoID))
            Assert.Equal("2", pick.ListView_Pic.Items(1).Text)
        Finally
            pick.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LibraryPictureIsDeletedAndItsProductsLeftWithout()
        Dim pick As Form_PicSelect = OpenPhotoLibrary("2")
        Try
            ' The default reply "OK" falls back to Yes if a Yes/No box appears. The product that
            ' used picture 2 is left with PhotoID 0, and only "1" remains in the list.
            pick.ToolStripMenuItem_del.PerformClick()
            Assert.Equal("", Scalar("select [PhotoID] from FanPhotoLib where [PhotoID]=2"))
            Assert.Equal(0, CInt(Info("NVP-400-EC").BaseInfo.PhotoID))
            Assert.Equal({"1"}, pick.ListView_Pic.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Finally
            pick.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UnusedLibraryPicturesAreDeletedTogether()
        ' AddGraph returns the new ID, 3 after the sample's 1 and 2. No product uses it, so it is
        ' the one Delete All removes.
        Assert.Equal(3, g_MZFan.AddGraph(1, NewPng(40), "Not used"))
        Dim pick As Form_PicSelect = OpenPhotoLibrary("3")
        Try
            m_Reply = "Yes"
            pick.Button_DelAll.PerformClick()
            ' Only the two pictures that products use stay, both in the library and in the picker.
            Assert.Equal("2", Scalar("select count(*) from FanPhotoLib"))
            Assert.Equal("", Scalar("select [PhotoID] from FanPhotoLib where [PhotoID]=3"))
            Assert.Equal(2, pick.ListView_Pic.Items.Count)
        Finally
            pick.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LibraryPicturesAfterADeletedOneKeepTheirOwnImages()
        ' A third picture is added, then picture 1 is deleted, so the image list has to close up
        ' around the gap.
        Assert.Equal(3, g_MZFan.AddGraph(1, NewPng(40), "Not used"))
        Dim pick As Form_PicSelect = OpenPhotoLibrary("1")
        Try
            pick.ToolStripMenuItem_del.PerformClick()
            Assert.Equal({"2", "3"}, pick.ListView_Pic.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            ' Each picture's image is the file read for its ID.
            Dim images As ImageList = pick.ListView_Pic.LargeImageList
            Assert.Equal(2, images.Images.Count)
            For Each item As ListViewItem In pick.ListView_Pic.Items
                ' Each image key is a path whose file name is the picture's ID. For example, the
                ' item "3" must point through ImageIndex to an image keyed ".../3", not to the
                ' image of its old position.
                Assert.Equal(item.Text, Path.GetFileName(images.Images.Keys(item.ImageIndex)))
            Next
        Finally
            pick.Close()
        End Try
    End Sub
End Class
