Imports System.IO
Imports System.Text
Imports Xunit

''' <summary>
''' The Admin jobs, tried from behind the edition gate (the screens it guards are opened directly),
''' the memo and graph viewers, and the update jobs against a local FTP server, over a fresh copy
''' of the shipped sample collection.
''' </summary>
Public Class AdminJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test runs over its own folder in the temp directory, named with a GUID in "N" form (32
    ''' hex digits, no dashes), so tests never share database files. The constructor copies the
    ''' scripts there, points the product database at the copy, loads the types and starts a timer
    ''' that answers message boxes. Dispose undoes this in reverse: it stops the timer, points the
    ''' database back at data\MZFan.db under the base directory, and then deletes the folder.
    ''' </summary>
    Private ReadOnly m_Dir As String = Path.Combine(Path.GetTempPath(), "PrilaRenAdmin" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Receives SET_DBPATHNAME's error text; it starts with a capacity of 4000 characters.
    ''' </summary>
    Private ReadOnly m_Err As New StringBuilder(4000)
    ''' <summary>
    ''' Text of every message box the timer has answered, in order; ProductEditorAddsANewProduct
    ''' puts these texts in its failure message.
    ''' </summary>
    Private ReadOnly m_Messages As New List(Of String)
    ''' <summary>
    ''' Ticks every 100 ms so that a box raised during PerformClick is answered and the click can
    ''' return.
    ''' </summary>
    Private WithEvents m_Answer As New Timer With {.Interval = 100}

    Public Sub New()
        ProgramTests.CopyScripts(m_Dir)
        ' A return of 0 is taken as success; any other value fails the test before it runs.
        Assert.Equal(0, Class_MZProduct.SET_DBPATHNAME(Path.Combine(m_Dir, "MZFan.db"), m_Err))
        LoadAllTypes()
        m_Answer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Answer.Stop()
        ' The result is not checked here.
        Class_MZProduct.SET_DBPATHNAME(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "MZFan.db"), m_Err)
        Directory.Delete(m_Dir, True)
    End Sub

    ''' <summary>Answers each message box with OK (or Yes) and keeps its text.</summary>
    Private Sub m_Answer_Tick(sender As Object, e As EventArgs) Handles m_Answer.Tick
        ' The snapshot with ToList is needed because clicking or closing a box changes OpenForms
        ' while the loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Message boxes are recognised only by this type name.
            If f.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim text As String = ProgramTests.MessageText(f)
            m_Messages.Add(text)
            ' Removes "&" so that a mnemonic such as "&Yes" still matches; a box with neither
            ' button is simply closed.
            Dim ok As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Yes")
            If ok IsNot Nothing Then ok.PerformClick() Else f.Close()
        Next
    End Sub

    Private Shared Function Info(ByVal Name As String) As Class_MZProduct.ProductExtendInfo
        Dim p As Class_MZProduct.ProductExtendInfo
        Dim msg As String = ""
        ' A count above zero means the product was found; otherwise msg becomes the assertion
        ' message.
        Assert.True(g_MZFan.GetProductInfoByName(Name, p, msg) > 0, msg)
        Return p
    End Function

    <Fact>
    Public Sub ProductEditorFillsItsTabsAndSavesAnEdit()
        Dim ed As New Dialog_ProductEdit(Info("NVP-400-EC"), Nothing)
        ed.Show()
        Application.DoEvents()
        Assert.Equal("NVP-400-EC", ed.TextBox_ProductName.Text)
        Assert.Equal("400", ed.TextBox_Size.Text)
        Assert.Equal("EC", ed.ComboBox_MotorType.SelectedItem)
        Assert.Equal("50/60", ed.ComboBox_Frequency.SelectedItem)
        Assert.Equal("7", ed.TextBox_BladesCount.Text)
        Assert.True(ed.RadioButton_ErP_2020.Checked)
        ed.TextBox_Weight.Text = "13.5"
        ed.Button_Save.PerformClick()
        ' Reads the product back from the database, so the assertion checks the saved value rather
        ' than the text box.
        Assert.Equal(13.5, Info("NVP-400-EC").BaseInfo.Weight)
        ed.Close()
        Assert.False(ed.Visible)
    End Sub

    <Fact>
    Public Sub ProductEditorAddsANewProduct()
        ' A default ProductExtendInfo passed to the editor is the case used for adding a product.
        Dim blank As Class_MZProduct.ProductExtendInfo
        Dim ed As New Dialog_ProductEdit(blank, Nothing)
        ed.Show()
        Application.DoEvents()
        ed.TextBox_ProductName.Text = "NVP-500-EC"
        ' Picks the first type whose text starts with "6:"; FindIndex gives -1 if there is none.
        ed.ComboBox_ProductType.SelectedIndex = ed.ComboBox_ProductType.Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString().StartsWith("6:"))
        ed.ComboBox_MotorType.SelectedItem = "EC"
        For Each t As TextBox In {ed.TextBox_Size, ed.TextBox_Pole, ed.TextBox_Voltage, ed.TextBox_Power, ed.TextBox_Current, ed.TextBox_Speed,
                                  ed.TextBox_AirFlow, ed.TextBox_Noise, ed.TextBox_AmbTempMin, ed.TextBox_AmbTempMax, ed.TextBox_Weight,
                                  ed.TextBox_BladesCount, ed.TextBox_Price, ed.TextBox_Capacitor, ed.TextBox_ImpellerDiameter, ed.TextBox_KFactor,
                                  ed.TextBox_Width, ed.TextBox_Height, ed.TextBox_Deepth}
            ' Each numeric field gets 1 first, and size and pole are then overwritten with 500 and
            ' 2.
            t.Text = "1"
        Next
        ed.TextBox_Size.Text = "500"
        ed.TextBox_Pole.Text = "2"
        ' Every structure combo left unselected takes its first item.
        For Each c As ComboBox In ed.TabPage_Structure.Controls.OfType(Of ComboBox)()
            If c.SelectedIndex < 0 Then c.SelectedIndex = 0
        Next
        ed.Button_Save.PerformClick()
        Dim msg As String = ""
        ' On failure, shows the answered box texts and the hint label to explain why the save was
        ' refused.
        Assert.True(g_MZFan.IsProductExist("NVP-500-EC", msg) > 0, String.Join(" | ", m_Messages) & " " & ed.Label_Hint.Text)
        Assert.Equal(500, Info("NVP-500-EC").BaseInfo.ProductSize)
        ed.Close()
    End Sub

    <Fact>
    Public Sub MemoIsShownAndAChangeSaved()
        Dim memo As New Form_ViewMemo("NVP-450-EC")
        memo.Show()
        Application.DoEvents()
        Assert.Equal(Info("NVP-450-EC").BaseInfo.Memo, memo.RichTextBox_Memo.Text)
        ' Save stays disabled until the memo text changes.
        Assert.False(memo.Button_Save.Enabled)
        memo.RichTextBox_Memo.Text = "Checked again"
        Assert.True(memo.Button_Save.Enabled)
        memo.Button_Save.PerformClick()
        Assert.Equal("Checked again", Info("NVP-450-EC").BaseInfo.Memo)
        memo.Close()
    End Sub

    <Fact>
    Public Sub MemoOfAMissingProductCannotBeSaved()
        Dim memo As New Form_ViewMemo("NO-SUCH-FAN")
        memo.Show()
        Application.DoEvents()
        memo.RichTextBox_Memo.Text = "x"
        ' For an unknown product Save stays disabled, even after the text has been edited.
        Assert.False(memo.Button_Save.Enabled)
        memo.Close()
    End Sub

    <Fact>
    Public Sub GraphViewerShowsTheImageAndItsDescription()
        Dim png As String = Path.Combine(m_Dir, "g.png")
        Using b As New System.Drawing.Bitmap(40, 30)
            b.Save(png, System.Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The image path and description are set before Show, which reads them.
        Dim v As New Form_ViewGraph With {.m_GraphFile = png, .m_GraphDesc = "Add for NVP-400-EC"}
        v.Show()
        Application.DoEvents()
        Assert.Equal(40, v.PictureBox_Graph.Image.Width)
        Assert.Equal("Add for NVP-400-EC", v.TextBox_Desc.Text)
        v.Close()
    End Sub
End Class
