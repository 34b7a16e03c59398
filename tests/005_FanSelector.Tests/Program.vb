Imports System.Reflection
Imports Xunit

''' <summary>
''' The program as the tests drive it: its start (My.MyApplication's Startup handler, then the main
''' window with the product groups), the default forms, and the modal windows a job opens.
''' </summary>
Friend Module Program

    Private Started As Boolean

    Friend ReadOnly Property Forms() As Global.FanSelector.My.MyProject.MyForms
        Get
            Return Global.FanSelector.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The program's folder (My.Application.Info: the test host's copy of the exe).</summary>
    Friend ReadOnly Property Folder() As String
        Get
            Return Global.FanSelector.My.MyProject.Application.Info.DirectoryPath
        End Get
    End Property

    Friend ReadOnly Property Settings() As Global.FanSelector.My.MySettings
        Get
            Return Global.FanSelector.My.MySettings.Default
        End Get
    End Property

    ''' <summary>Starts the program once, from default settings, and returns its main window.</summary>
    Friend Function Start() As frmMain
        ' xunit gives each test a synchronization context that posts to the thread pool: the web
        ' update's worker would end (message boxes, forms) there, beside this thread's drawing. As
        ' under Application.Run, it ends on this thread, in its Pump.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        If Not Started Then
            Started = True
            Settings.Reset()
            Dim app As New Global.FanSelector.My.MyApplication
            GetType(Global.FanSelector.My.MyApplication).GetMethod("MyApplication_Startup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, New Object() {Nothing, Nothing})
            Forms.frmMain.Show()
            Pump(Function() Forms.frmFanSizingProducts.Visible)
        End If
        Return Forms.frmMain
    End Function

    Friend Sub Pump(ByVal Done As Func(Of Boolean))
        Dim until As DateTime = DateTime.Now.AddSeconds(20)
        Do While Not Done() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Application.DoEvents()
        Assert.True(Done())
    End Sub

    ''' <summary>Clicks a control as the user would, also where the licence keeps it hidden.</summary>
    Friend Sub Click(ByVal Control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Control, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs an action while answering the modal windows it opens: message boxes are read and
    ''' closed, file dialogs are given the next of Files, other dialogs the next of Dialogs.
    ''' </summary>
    Friend Class Modals
        Public ReadOnly Messages As New List(Of String)
        Public ReadOnly Files As New Queue(Of String)
        Public ReadOnly Dialogs As New Queue(Of Action(Of Form))

        Public Sub Run(ByVal Job As Action)
            ' Mono's file dialog opens on the folder it last used (~/.mono/mwf_config), and where that
            ' folder is gone, on a Desktop folder that may not be there, where it takes no file name.
            GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue", {GetType(String), GetType(String), GetType(Object)}).Invoke(Nothing, {"FileDialog", "LastFolder", Folder})
            Dim handled As New HashSet(Of Form)
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim window As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                       If window Is Nothing OrElse Not handled.Add(window) Then Return
                                       Select Case window.GetType().Name
                                           Case "MessageBoxForm"
                                               Messages.Add(CStr(window.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(window)))
                                               window.Close()
                                           Case "DialogForm"
                                               Dim dialog As Object = window.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(window)
                                               Dim field As Func(Of String, Object) = Function(name) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
                                               CType(field("fileNameComboBox"), ComboBox).Text = Files.Dequeue()
                                               CType(field("openSaveButton"), Button).PerformClick()
                                           Case Else
                                               Dim answer As Action(Of Form) = Dialogs.Dequeue()
                                               window.BeginInvoke(Sub() answer(window))
                                       End Select
                                   End Sub
            timer.Start()
            Try
                Job()
            Finally
                timer.Stop()
                timer.Dispose()
            End Try
        End Sub
    End Class

End Module
