Imports System.IO
Imports System.Net
Imports System.Text
Imports System.ComponentModel

''' <summary>
''' Main window of the program, hosting two child forms: the selection view g_MainWin and the grid
''' view g_FanGrid. It switches its menus and captions according to the edition and the language,
''' and it opens database files through Class_MZProduct. It also saves and loads selection sets,
''' starts the external updater, and downloads the system database over the network. Most state
''' lives in global g_* variables that are shared with the child forms. For the download,
''' DownloadDBFile must record m_ServerDBFileSize before the transfer starts, because the progress
''' handler divides by it and the completion handler checks the finished file against it.
''' </summary>
Public Class FanSelMain

    ''' <summary>
    ''' Declared WithEvents so that the progress and completion handlers below can bind with Handles
    ''' clauses. One instance lives as long as the form, so IsBusy in FormClosing sees any download
    ''' that is still running.
    ''' </summary>
    Private WithEvents m_webClient As New WebClient()
    ''' <summary>
    ''' Byte size of the server database file, set by DownloadDBFile before each download. It serves
    ''' as the divisor for the progress percentage and as the expected length when the downloaded
    ''' file is verified.
    ''' </summary>
    Dim m_ServerDBFileSize As Long = 0

  'set UI language
    Private Sub SetUI()
        ' Only CH and EN change the check marks; for RU, DE or JP both Chinese and English items
        ' keep whatever state they already had.
        If g_language = "CH" Then
            MenuItem_Chinese.Checked = True
            MenuItem_English.Checked = False
        ElseIf g_language = "EN" Then
            MenuItem_Chinese.Checked = False
            MenuItem_English.Checked = True
        End If

        ' Cleared so that each edition branch below sets its own localized label, which the title
        ' bar then shows.
        g_VerTypeStr = ""

        ' The edition decides which maintenance menus exist. Customer hides all of them. Company
        ' shows only name generation and history. Admin shows everything, with Add enabled and
        ' Edit/Delete visible but disabled here. Debug enables everything. Any other value is
        ' treated like Customer.
        Select Case g_VerType
            Case "Customer"
                g_VerTypeStr = Class_LanguageString.LangConv("FanSelMain", "0021", "")
                MenuItem_ProductAdd.Enabled = False
                MenuItem_ProductAdd.Visible = False
                MenuItem_ProductEdit.Enabled = False
                MenuItem_ProductEdit.Visible = False
                MenuItem_ProductDel.Enabled = False
                MenuItem_ProductDel.Visible = False
                MenuItem_ProductName_Generate.Visible = False
                MenuItem_History.Visible = False
                MenuItem_DBMaintain.Visible = False
            Case "Company"
                g_VerTypeStr = Class_LanguageString.LangConv("FanSelMain", "0022", "")
                MenuItem_ProductAdd.Enabled = False
                MenuItem_ProductAdd.Visible = False
                MenuItem_ProductEdit.Enabled = False
                MenuItem_ProductEdit.Visible = False
                MenuItem_ProductDel.Enabled = False
                MenuItem_ProductDel.Visible = False
                MenuItem_ProductName_Generate.Visible = True
                MenuItem_History.Visible = True
                MenuItem_DBMaintain.Visible = False
            Case "Admin"
                g_VerTypeStr = Class_LanguageString.LangConv("FanSelMain", "0023", "")
                MenuItem_ProductAdd.Enabled = True
                MenuItem_ProductAdd.Visible = True
                MenuItem_ProductEdit.Enabled = False
                MenuItem_ProductEdit.Visible = True
                MenuItem_ProductDel.Enabled = False
                MenuItem_ProductDel.Visible = True
                MenuItem_ProductName_Generate.Visible = True
                MenuItem_History.Visible = True
                MenuItem_DBMaintain.Visible = True
            Case "Debug"
                g_VerTypeStr = Class_LanguageString.LangConv("FanSelMain", "0024", "")
                MenuItem_ProductAdd.Enabled = True
                MenuItem_ProductAdd.Visible = True
                MenuItem_ProductEdit.Enabled = True
                MenuItem_ProductEdit.Visible = True
                MenuItem_ProductDel.Enabled = True
                MenuItem_ProductDel.Visible = True
                MenuItem_ProductName_Generate.Visible = True
                MenuItem_History.Visible = True
                MenuItem_DBMaintain.Visible = True
            Case Else
                g_VerTypeStr = Class_LanguageString.LangConv("FanSelMain", "0025", "")
                MenuItem_ProductAdd.Enabled = False
                MenuItem_ProductAdd.Visible = False
                MenuItem_ProductEdit.Enabled = False
                MenuItem_ProductEdit.Visible = False
                MenuItem_ProductDel.Enabled = False
                MenuItem_ProductDel.Visible = False
                MenuItem_ProductName_Generate.Visible = False
                MenuItem_History.Visible = False
                MenuItem_DBMaintain.Visible = False
        End Select

        ' Title layout: localized program name, then "(edition label) V" plus the assembly
        ' version, then "--(" with the database caption and g_CurrentDBName. OpenDB builds the
        ' same string again, so both places must change together.
        Me.Text = Class_LanguageString.LangConv("FanSelMain", "0001", "") & "(" & g_VerTypeStr & ") V" & My.Application.Info.Version.ToString & "--(" & Class_LanguageString.LangConv("FanSelMain", "0020", "") & g_CurrentDBName & ")"

        ' "(&S)" and the similar suffixes add an Alt-key mnemonic after the translated text. Note
        ' that Generate and Update both use &G.
        Menu_Set.Text = Class_LanguageString.LangConv("FanSelMain", "0002", "") & "(&S)"
        MenuItem_OpenDB.Text = Class_LanguageString.LangConv("FanSelMain", "0003", "") & "(&O)"
        MenuItem_SaveSet.Text = Class_LanguageString.LangConv("FanSelMain", "0004", "") & "(&S)"
        MenuItem_Load.Text = Class_LanguageString.LangConv("FanSelMain", "0005", "") & "(&L)"
        MenuItem_ProductAdd.Text = Class_LanguageString.LangConv("FanSelMain", "0006", "")
        MenuItem_ProductEdit.Text = Class_LanguageString.LangConv("FanSelMain", "0007", "")
        MenuItem_ProductDel.Text = Class_LanguageString.LangConv("FanSelMain", "0008", "")
        MenuItem_Exit.Text = Class_LanguageString.LangConv("FanSelMain", "0011", "") & "(&X)"

        MenuItem_FanSel.Text = Class_LanguageString.LangConv("FanSelMain", "0044", "")
        MenuItem_FanGrid.Text = Class_LanguageString.LangConv("FanSelMain", "0045", "")

        Menu_option.Text = Class_LanguageString.LangConv("FanSelMain", "0012", "") & "(&O)"

        Menu_help.Text = Class_LanguageString.LangConv("FanSelMain", "0013", "") & "(&H)"
        MenuItem_DLL.Text = Class_LanguageString.LangConv("FanSelMain", "0014", "") & "(&D)"
        MenuItem_ProductName_Generate.Text = Class_LanguageString.LangConv("FanSelMain", "0015", "") & "(&G)"

        MenuItem_Update.Text = Class_LanguageString.LangConv("FanSelMain", "0034", "") & "(&G)"
        MenuItem_DBUpdate.Text = Class_LanguageString.LangConv("FanSelMain", "0038", "")
        MenuItem_History.Text = Class_LanguageString.LangConv("FanSelMain", "0016", "") & "(&H)"
        MenuItem_About.Text = Class_LanguageString.LangConv("FanSelMain", "0017", "") & "(&A)"

        BottomTip_Hint.Text = Class_LanguageString.LangConv("FanSelMain", "0031", "")
        BottomTip_Total.Text = Class_LanguageString.LangConv("FanSelMain", "0040", "")

        ToolStripSplitButton_cancel.Text = Class_LanguageString.LangConv("FanSelMain", "0047", "")
        PGB_Download.ToolTipText = Class_LanguageString.LangConv("FanSelMain", "0048", "")

    End Sub

    ''' <summary>
    ''' Lets the user choose a .db file and hands its path to Class_MZProduct.SET_DBPATHNAME; a
    ''' nonzero result aborts with the returned error text. On success it reads back the active
    ''' name, refreshes the count and serial shown in the status bar, reloads types, and resets the
    ''' selection view so no results from the old database remain.
    ''' </summary>
    Private Sub OpenDB(sender As Object, e As EventArgs) Handles MenuItem_OpenDB.Click

        Dim DbOpen As New OpenFileDialog()
        Dim sDBPathName As String
        Dim Errmsg As StringBuilder
        Dim DBname As StringBuilder

        ' Preallocated capacity so the called routine has room to write its error text into this
        ' output buffer.
        Errmsg = New StringBuilder(4000) ' Declare the errmsg

        DbOpen.InitialDirectory = Application.StartupPath & "\data"
        DbOpen.Filter = Class_LanguageString.LangConv("FanSelMain", "0018", "") & "(*.db)|*.db"

        If DbOpen.ShowDialog(Me) = DialogResult.OK Then
            sDBPathName = DbOpen.FileName
            'call MZFan.dll function to set dbname
            If Class_MZProduct.SET_DBPATHNAME(sDBPathName, Errmsg) <> 0 Then
                MsgBox(Errmsg.ToString)
                Exit Sub
            End If

            MsgBox(Class_LanguageString.LangConv("FanSelMain", "0019", "") & sDBPathName)

            'call MZFan.dll function to get dbname
            DBname = New StringBuilder(4000)
            ' The return value is not checked, so g_CurrentDBName takes whatever text the buffer
            ' holds afterwards.
            Class_MZProduct.GET_CURRENT_DBNAME(DBname, Errmsg)
            g_CurrentDBName = DBname.ToString

            g_TotalProducts = g_MZFan.GetProductsCount(IsCustomerVer())
            g_DBSerialNo = g_MZFan.GetDBSerialNo()
            Me.BottomTip_count.Text = g_TotalProducts
            Me.BottomTip_DBSNo.Text = "DB serial No.=" & g_DBSerialNo

            ' Cleared so the grid form's loaded flag no longer applies to the database that was
            ' just replaced.
            g_FanGrid.m_AllFansGet = False
            LoadAllTypes()

            Me.Text = Class_LanguageString.LangConv("FanSelMain", "0001", "") & "(" & g_VerTypeStr & ") V" & My.Application.Info.Version.ToString & "--(" & Class_LanguageString.LangConv("FanSelMain", "0020", "") & g_CurrentDBName & ")"
            g_MainWin.ListView_result.Items.Clear()
            g_MainWin.Label_ResultInfo.Text = ""
            g_MainWin.QueryConditionsPreSet()
        End If
    End Sub

    ''' <summary>
    ''' Shows a save dialog for .FS files and lets g_MainWin.SaveSelectingSet write the file. The
    ''' success message appears only if nothing throws; any exception's message is shown instead.
    ''' </summary>
    Private Sub ToolStripMenuItem_SaveSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_SaveSet.Click

        Dim fileDlg As New SaveFileDialog()

        Try
            fileDlg.InitialDirectory = Application.StartupPath
            fileDlg.Filter = Class_LanguageString.LangConv("FanSelMain", "0032", "") & "(*.FS)|*.FS"
            If (fileDlg.ShowDialog(Me) = DialogResult.OK) Then
                Dim sFilePathAndName As String
                sFilePathAndName = fileDlg.FileName
                g_MainWin.SaveSelectingSet(sFilePathAndName)
                MsgBox(Class_LanguageString.LangConv("FanSelMain", "0030", ""))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Counterpart of saving: g_MainWin.LoadSelectingSet reads the chosen .FS file, and errors are
    ''' reported the same way.
    ''' </summary>
    Private Sub ToolStripMenuItem_Load_Click(sender As Object, e As EventArgs) Handles MenuItem_Load.Click

        Dim fileDlg As New OpenFileDialog()

        Try
            fileDlg.InitialDirectory = Application.StartupPath
            fileDlg.Filter = Class_LanguageString.LangConv("FanSelMain", "0032", "") & "(*.FS)|*.FS"
            If (fileDlg.ShowDialog(Me) = DialogResult.OK) Then
                Dim sFilePathAndName As String
                sFilePathAndName = fileDlg.FileName
                g_MainWin.LoadSelectingSet(sFilePathAndName)
                MsgBox(Class_LanguageString.LangConv("FanSelMain", "0029", ""))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Product maintenance is carried out by the selection form; these menu items only forward to
    ''' it.
    ''' </summary>
    Private Sub ToolStripMenuItem_ProductAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_ProductAdd.Click
        g_MainWin.AddProductInfo()
    End Sub

    Private Sub ToolStripMenuItem_ProductEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_ProductEdit.Click
        g_MainWin.EditProductInfo()
    End Sub

    Private Sub ToolStripMenuItem_ProductDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_ProductDel.Click
        g_MainWin.DelProductInfo()
    End Sub

    Private Sub ToolStripMenuItem_DBMaintain_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_DBMaintain.Click
        ' Opened modally, so the main window is blocked until the maintenance form closes.
        Form_Maintain.ShowDialog()
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Exit.Click
        'Closes the parent form    
        Me.Close()
    End Sub

    ''' <summary>
    ''' Creates the selection form on first use, attaches it as an MDI child and hides the grid.
    ''' g_FanGrid is hidden without a null check, so it must already exist.
    ''' </summary>
    Private Sub ToolStripMenuItem_FanSel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_FanSel.Click
        If (IsNothing(g_MainWin)) Then
            g_MainWin = New Main()
        End If
        ' The hint reuses the menu item's own string key, so the status bar names the active view.
        Me.BottomTip_Hint.Text = Class_LanguageString.LangConv("FanSelmain", "0044", "")
        ' The selection status field is visible only while the selection view is active.
        Me.BottomTip_Select.Visible = True
        g_MainWin.MdiParent = Me
        g_MainWin.Show()
        g_FanGrid.Hide()
    End Sub

    Private Sub ToolStripMenuItem_FanGrid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_FanGrid.Click
        ' Mirror of the selection switch. Here g_MainWin is hidden without a null check, so it
        ' must already exist.
        If (IsNothing(g_FanGrid)) Then
            g_FanGrid = New Form_FanGrid()
        End If
        Me.BottomTip_Hint.Text = Class_LanguageString.LangConv("FanSelmain", "0045", "")
        Me.BottomTip_Select.Visible = False
        g_FanGrid.MdiParent = Me
        g_FanGrid.Show()
        g_MainWin.Hide()
    End Sub

    ''' <summary>
    ''' Returns early if Chinese is already active, which avoids rewriting the config file and
    ''' refreshing every form. Otherwise it saves the choice under OPTIONS/Language in g_CFGFile,
    ''' rebuilds this form's texts and asks each existing child form to relabel itself.
    ''' </summary>
    Private Sub ToolStripMenuItem_Chinese_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Chinese.Click
        If (g_language = "CH") Then
            Exit Sub
        End If
        g_language = "CH"
        'write to option
        Class_Function.SetSettingStr("OPTIONS", "Language", g_language, g_CFGFile)

        SetUI()

        If (Not IsNothing(g_MainWin)) Then
            g_MainWin.UIRefresh()
        End If

        If (Not IsNothing(g_FanGrid)) Then
            g_FanGrid.SetUI()
        End If
    End Sub

    Private Sub ToolStripMenuItem_English_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_English.Click
        ' Same flow as the Chinese handler, with "EN".
        If (g_language = "EN") Then
            Exit Sub
        End If

        g_language = "EN"

        Class_Function.SetSettingStr("OPTIONS", "Language", g_language, g_CFGFile)

        SetUI()

        If (Not IsNothing(g_MainWin)) Then
            g_MainWin.UIRefresh()
        End If

        If (Not IsNothing(g_FanGrid)) Then
            g_FanGrid.SetUI()
        End If
    End Sub

    Private Sub ToolStripMenuItem_Russia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Russia.Click
        ' Unlike CH and EN, this handler has no early-exit check, so choosing the language that is
        ' already active still rewrites the config and refreshes every form.
        g_language = "RU"

        Class_Function.SetSettingStr("OPTIONS", "Language", g_language, g_CFGFile)

        SetUI()

        If (Not IsNothing(g_MainWin)) Then
            g_MainWin.UIRefresh()
        End If

        If (Not IsNothing(g_FanGrid)) Then
            g_FanGrid.SetUI()
        End If
    End Sub

    Private Sub ToolStripMenuItem_Deutsch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Deutsch.Click
        ' Same flow as the Russian handler, with "DE"; it also has no check for the current
        ' language.
        g_language = "DE"

        Class_Function.SetSettingStr("OPTIONS", "Language", g_language, g_CFGFile)

        SetUI()

        If (Not IsNothing(g_MainWin)) Then
            g_MainWin.UIRefresh()
        End If

        If (Not IsNothing(g_FanGrid)) Then
            g_FanGrid.SetUI()
        End If
    End Sub

    Private Sub ToolStripMenuItem_Japan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Japan.Click
        ' Same flow as the Russian handler, with "JP".
        g_language = "JP"

        Class_Function.SetSettingStr("OPTIONS", "Language", g_language, g_CFGFile)

        SetUI()

        If (Not IsNothing(g_MainWin)) Then
            g_MainWin.UIRefresh()
        End If

        If (Not IsNothing(g_FanGrid)) Then
            g_FanGrid.SetUI()
        End If
    End Sub

    Private Sub ToolStripMenuItem_Option_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_option.Click

        Dim res As DialogResult

        ' Modal dialog. Only OK applies the global list font and RGB colour values to the result
        ' list; any other result changes nothing.
        res = Form_Option.ShowDialog

        If (res = DialogResult.OK) Then
            g_MainWin.ListView_result.Font = New Drawing.Font(g_ListFontName, g_ListFontSize)
            g_MainWin.ListView_result.BackColor = Color.FromArgb(g_ListBackColorR, g_ListBackColorG, g_ListBackColorB)
        End If

    End Sub

    Private Sub MenuItem_Help_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Help.Click
        Dim sfilename As String

        ' Path example: Admin with language EN gives StartupPath\help\UserGuideA_EN.chm. Customer
        ' uses the "C" guide, and every other edition gets an error box instead.
        sfilename = Application.StartupPath + "\help\"

        If (g_VerType = "Admin") Then
            sfilename = sfilename & "UserGuideA_" & g_language & ".chm"
        ElseIf (g_VerType = "Customer") Then
            sfilename = sfilename & "UserGuideC_" & g_language & ".chm"
        Else
            MsgBox("Illegal program edition!!!")
            Exit Sub
        End If

        Try
            ' Opens the .chm with its associated viewer. A failure, such as a missing file, is
            ' reported instead of being thrown.
            System.Diagnostics.Process.Start(sfilename)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripMenuItem_DLL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_DLL.Click
        ' A new instance is created on each click and shown modeless, so several can be open at
        ' once.
        Dim Form_MZDLL As New Form_DLLTEST

        Form_MZDLL.Show()
    End Sub

    Private Sub ToolStripMenuItem_ProductName_Generate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_ProductName_Generate.Click
        ' Also a new modeless instance on every click.
        Dim Form_ProductName_Generate As New Form_ProductName_Generate
        Form_ProductName_Generate.Show()
    End Sub

    ''' <summary>
    ''' Checks for program updates and, if any are found, starts Updater.exe and ends this process.
    ''' </summary>
    Private Sub ToolStripMenuItem_Update_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Update.Click
        Dim UpdateFileList As String
        Dim aClass_Update As New Class_Update
        Dim IsWebVerFile As String
        Dim res As Integer

        UpdateFileList = ""
        IsWebVerFile = ""

        ' g_UpdateFrom 0 tries the local network first and then the remote one; 1 allows only
        ' local and 2 only remote. CheckUpdate's second argument is 0 for local and 1 for remote,
        ' and a result of 0 stops here with message 0035. A value outside 0–2 matches no case and
        ' goes straight to launching the updater.
        Select Case g_UpdateFrom
            Case 0
                If g_LocalNetwork = True Then
                    res = aClass_Update.CheckUpdate(UpdateFileList, 0)
                    If (res = 0) Then
                        MsgBox(Class_LanguageString.LangConv("FanSelMain", "0035", ""), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                ElseIf g_RemoteNetwork = True Then
                    res = aClass_Update.CheckUpdate(UpdateFileList, 1)
                    If (res = 0) Then
                        MsgBox(Class_LanguageString.LangConv("FanSelMain", "0035", ""), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ' The suffix makes the updater argument, for example "Admin_Web" for a remote
                    ' source against "Admin" for a local one.
                    IsWebVerFile = "_Web"
                Else
                    MsgBox(Class_LanguageString.LangConv("FanSelMain", "0036", ""), MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Case 1
                If g_LocalNetwork = True Then
                    res = aClass_Update.CheckUpdate(UpdateFileList, 0)
                    If (res = 0) Then
                        MsgBox(Class_LanguageString.LangConv("FanSelMain", "0035", ""), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Else
                    MsgBox(Class_LanguageString.LangConv("FanSelMain", "0036", ""), MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Case 2
                If g_RemoteNetwork = True Then
                    res = aClass_Update.CheckUpdate(UpdateFileList, 1)
                    If (res = 0) Then
                        MsgBox(Class_LanguageString.LangConv("FanSelMain", "0035", ""), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    IsWebVerFile = "_Web"
                Else
                    MsgBox(Class_LanguageString.LangConv("FanSelMain", "0036", ""), MsgBoxStyle.Critical)
                    Exit Sub
                End If
        End Select

        ' End stops the process at once after the updater starts, so the FormClosing confirmation
        ' and the FormClosed temp cleanup do not run.
        System.Diagnostics.Process.Start(Path.Combine(Application.StartupPath, "Updater.exe"), g_VerType & IsWebVerFile)
        End
    End Sub

    Private Sub ToolStripMenuItem_DBUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_DBUpdate.Click
        Dim LocalFileInfo As FileInfo
        Dim SourceFileURL As String
        Dim ServerFileDate As Date

        ' The download always replaces the system default database. If the user's default is a
        ' different file (compared without case), the user must confirm, since the database in use
        ' will not be the one updated.
        If (g_UserDefaultDB.ToLower <> g_SystemDefaultDB.ToLower) Then
            If MsgBox(Class_LanguageString.LangConv("FanSelMain", "0041", "") & g_UserDefaultDB & vbCrLf & Class_LanguageString.LangConv("FanSelMain", "0042", "") & g_SystemDefaultDB & vbCrLf & Class_LanguageString.LangConv("FanSelMain", "0043", ""), MsgBoxStyle.OkCancel + MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        ' FileInfo does not throw for a missing file; LastWriteTime then reports a very early
        ' fixed time, so a missing local database always counts as older than the server copy.
        LocalFileInfo = New FileInfo(g_SystemDefaultDB)

        SourceFileURL = ""
        ' The same source-selection rules as the program update, but a failed choice leaves the
        ' URL empty instead of reporting at once.
        Select Case g_UpdateFrom
            Case 0
                If g_LocalNetwork = True Then
                    SourceFileURL = g_LocalServer_DBFile
                ElseIf g_RemoteNetwork = True Then
                    SourceFileURL = g_RemoteServer_DBFile
                End If
            Case 1
                If g_LocalNetwork = True Then
                    SourceFileURL = g_LocalServer_DBFile
                End If
            Case 2
                If g_RemoteNetwork = True Then
                    SourceFileURL = g_RemoteServer_DBFile
                End If
        End Select
        If SourceFileURL = "" Then
            MsgBox("Network check failed!!!")
            Exit Sub
        End If

        ' A negative result means the server timestamp could not be read, and the update stops
        ' there.
        If Class_Function.GetFTPFileStamp(SourceFileURL, ServerFileDate) < 0 Then
            Exit Sub
        End If

        ' The local file is the same age or newer, so a re-download needs explicit consent;
        ' DefaultButton2 makes Cancel the default.
        If (LocalFileInfo.LastWriteTime >= ServerFileDate) Then
            If MsgBox(Class_LanguageString.LangConv("FanSelMain", "0037", ""), MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        ' The call returns as soon as the asynchronous transfer starts; the outcome is handled in
        ' webClient_DownloadFileCompleted.
        DownloadDBFile(SourceFileURL)
    End Sub

    Private Sub ToolStripMenuItem_History_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_History.Click
        ' A new modeless instance on each click.
        Dim Form_History As New Form_History

        Form_History.Show()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_About.Click
        AboutBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' Removes StartupPath\temp with everything in it when the window closes. Any error, including
    ''' a missing folder, is ignored.
    ''' </summary>
    Private Sub FanSelMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Try
            Dim tempPath As String = Application.StartupPath & "\temp"
            With My.Computer.FileSystem
                .DeleteDirectory(tempPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FanSelMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' While a database download is running, Cancel keeps the window open and OK aborts the
        ' transfer before closing. When nothing is running, a plain Yes/No confirmation guards the
        ' exit.
        If m_webClient.IsBusy Then
            If MsgBox(Class_LanguageString.LangConv("FanSelMain", "0046", ""), MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                e.Cancel = True
            Else
                m_webClient.CancelAsync()
                m_webClient.Dispose()
            End If
        Else
            If MsgBox(Class_LanguageString.LangConv("FanSelMain", "0039", ""), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs SetUI first so the title and menus are ready. g_MainWin and g_FanGrid are used without
    ''' null checks, so both must be created before this form loads. The grid becomes an MDI child
    ''' but stays hidden, so the selection view is shown at startup.
    ''' </summary>
    Private Sub FanSelMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetUI()

        BottomTip_count.Text = g_TotalProducts
        Me.BottomTip_DBSNo.Text = "DB serial No.=" & g_DBSerialNo

        g_MainWin.MdiParent = Me
        g_MainWin.Show()
        g_FanGrid.MdiParent = Me
        g_FanGrid.Hide()
    End Sub

    Public Sub New()

        ' Creates the designer controls; the progress bar and cancel button can only be hidden
        ' after this. They stay hidden until the first progress event arrives.
        Me.InitializeComponent()

        PGB_Download.Visible = False
        ToolStripSplitButton_cancel.Visible = False
    End Sub

    ''' <summary>
    ''' Downloads into g_SystemDefaultDB plus "Tmp" (for example x.db becomes x.dbTmp), so the live
    ''' file is replaced only after verification. Any stale temp file is deleted first. The server
    ''' size is fetched before the start because both event handlers read it. Only errors raised
    ''' while starting are caught here, such as calling again while the WebClient is still busy;
    ''' transfer errors arrive in the completion handler.
    ''' </summary>
    Public Sub DownloadDBFile(ServerFileURL As String)
        Try
            System.IO.File.Delete(g_SystemDefaultDB & "Tmp")
            m_ServerDBFileSize = Class_Function.GetFTPFileSize(ServerFileURL)
            Me.m_webClient.DownloadFileAsync(New Uri(ServerFileURL), g_SystemDefaultDB & "Tmp")
        Catch ex As Exception
            MsgBox(Class_LanguageString.LangConv("Updater", "2012", "") & ex.Message, MsgBoxStyle.Critical, Class_LanguageString.LangConv("Updater", "2013", ""))
        End Try
    End Sub

    Private Sub webClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles m_webClient.DownloadProgressChanged

        Try
            PGB_Download.Visible = True
            ToolStripSplitButton_cancel.Visible = True
            ' Percentage = bytes received / server size × 100; for example 2,500,000 of 10,000,000
            ' gives 25. A zero or wrong size can produce a value that CInt or the progress bar
            ' rejects, and that exception is silently ignored by the empty Catch.
            PGB_Download.Value = CInt(e.BytesReceived / m_ServerDBFileSize * 100)

            BottomTip_Hint.Text = Class_LanguageString.LangConv("DBUpdate", "2202", "") & "...   " & PGB_Download.Value & "%   (" & e.BytesReceived & " " _
            & Class_LanguageString.LangConv("DBUpdate", "2201", "") & " " & m_ServerDBFileSize & ")"

            ' The status fields are hidden during the transfer to make room for the progress text;
            ' the completion handler makes them visible again.
            BottomTip_Total.Visible = False
            BottomTip_DBSNo.Visible = False
            BottomTip_count.Visible = False
            BottomTip_Select.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the status bar, then handles the three outcomes. On cancel the temp file is
    ''' deleted. On error the message is shown and the temp file is deleted. On success the length
    ''' is verified, the temp file is copied over the system database and then removed.
    ''' </summary>
    Private Sub webClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs) Handles m_webClient.DownloadFileCompleted

        Try
            PGB_Download.Visible = False
            ToolStripSplitButton_cancel.Visible = False
            BottomTip_Total.Visible = True
            BottomTip_count.Visible = True
            BottomTip_DBSNo.Visible = True
            If (e.Cancelled) Then
                File.Delete(g_SystemDefaultDB & "Tmp")
                BottomTip_Hint.Text = "Download cancelled!"
                Exit Sub
            End If
            If (IsNothing(e.Error)) Then
                Dim TempFileInfo As New FileInfo(g_SystemDefaultDB & "Tmp")
                ' The only integrity check is an exact byte-length match with the size read before
                ' the download; a mismatch discards the file and leaves the live database
                ' untouched.
                If TempFileInfo.Length <> m_ServerDBFileSize Then
                    MsgBox("Download file verification failed, please download again!")
                    TempFileInfo.Delete()
                    Exit Sub
                End If
                ' Overwrite is allowed, so the system default database is replaced in place.
                File.Copy(g_SystemDefaultDB & "Tmp", g_SystemDefaultDB, True)
                File.Delete(g_SystemDefaultDB & "Tmp")
                ' The open database and counts are refreshed only when the current database name
                ' exactly matches the user default; this comparison is case-sensitive, unlike the
                ' earlier check.
                If (g_CurrentDBName = g_UserDefaultDB) Then
                    g_MainWin.ListView_result.Items.Clear()
                    g_MainWin.m_SearchResult = Nothing
                    g_MainWin.Label_ResultInfo.Text = ""

                    BottomTip_Hint.Text = Class_LanguageString.LangConv("DBUpdate", "2200", "")

                    ' Admin counts with the non-customer flag and Customer with the customer flag;
                    ' other editions defer to IsCustomerVer().
                    If g_VerType = "Admin" Then
                        g_TotalProducts = g_MZFan.GetProductsCount(False)
                    ElseIf g_VerType = "Customer" Then
                        g_TotalProducts = g_MZFan.GetProductsCount(True)
                    Else
                        g_TotalProducts = g_MZFan.GetProductsCount(IsCustomerVer())
                    End If

                    g_DBSerialNo = g_MZFan.GetDBSerialNo()

                    ' A negative count is treated as a failed database read, and End terminates
                    ' the program immediately.
                    If (g_TotalProducts < 0) Then
                        MsgBox("Read collection file failure, Program will exit!!")
                        End
                    End If
                    BottomTip_count.Text = g_TotalProducts
                    Me.BottomTip_DBSNo.Text = "DB serial No.=" & g_DBSerialNo
                    BottomTip_Total.Visible = True
                    BottomTip_count.Visible = True
                    BottomTip_DBSNo.Visible = True
                    g_FanGrid.m_AllFansGet = False
                    LoadAllTypes()
                End If
            Else
                MsgBox("File download error! (" & e.Error.Message & ")")
                File.Delete(g_SystemDefaultDB & "Tmp")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripSplitButton_cancel_ButtonClick(sender As Object, e As EventArgs) Handles ToolStripSplitButton_cancel.ButtonClick
        ' Asks the transfer to stop. The completion handler then sees Cancelled, deletes the temp
        ' file and restores the status bar.
        m_webClient.CancelAsync()
    End Sub
End Class
