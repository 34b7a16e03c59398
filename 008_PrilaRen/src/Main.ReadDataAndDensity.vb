' Loads fan product data on a background worker and sets the air density used when curves are
' drawn. BGW_ReadData is started with a "command:payload" string. DoWork fills the shared fields
' m_SelectedFanData, m_CompareFanData or m_SearchResult and returns "command:status".
' RunWorkerCompleted runs after DoWork finishes, splits that string and uses those fields to open
' the spec, edit, curve or compare form or to fill the search grid. Three radio buttons and the
' Leave handlers of the altitude, temperature and density boxes either derive the density box from
' altitude and suction temperature or let the user type it, pulling entries back into fixed
' ranges.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One product record shared by ShowDetail, EditProduct, ShowCurve and GetTestData; each worker
    ''' run overwrites its parts, and the completion handler passes the same instance to the form it
    ''' opens.
    ''' </summary>
    Public m_SelectedFanData As Class_MZProduct.ProductAllData = New Class_MZProduct.ProductAllData
    ''' <summary>
    ''' Placeholder text for the product name box, compared at the end of the search branch so that
    ''' the placeholder does not count as a typed name.
    ''' </summary>
    Private m_HintStr As String = Class_LanguageString.LangConv("Main", "0079", "")
    Private m_MaxCompare As Integer = 30
    ''' <summary>
    ''' A VB array bound is the upper index, so this holds 31 entries, indices 0 to 30.
    ''' </summary>
    Private m_CompareList(m_MaxCompare) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BGW_ReadData_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGW_ReadData.DoWork
        Dim errInfo As String = ""
        ' The argument must contain a colon, and only the first two pieces are used; for example
        ' "Compare:A#B" gives menuText "Compare" and proName "A#B".
        Dim menuText As String = Split(e.Argument, ":")(0)
        Dim proName As String = Split(e.Argument, ":")(1)

        Select Case menuText
            Case "ShowDetail", "EditProduct"
                ' Both menus share the same loading steps, and the menu name stays in front so the
                ' completion handler knows which form to open.
                e.Result = menuText + ":"  '  "ShowDetail:OK" or "ShowDetail:NG"
                ' Test data is requested only after the base info is found, because the lookup
                ' needs ProductType from that record.
                If (MyGlobal.g_MZFan.GetProductInfoByName(proName, m_SelectedFanData.ProductInfo, errInfo) > 0) Then
                    '基本信息检索成功
                    If (MyGlobal.g_MZFan.GetProductTestInfoData(proName, m_SelectedFanData.ProductInfo.BaseInfo.ProductType, m_SelectedFanData.TestInfoData, errInfo) > 0) Then
                        '详细实验数据检索成功
                        e.Result &= "OK"
                    Else
                        e.Result &= "NG"
                    End If
                    'EC系列赋值外包装数据，需要加入检索
                    If (m_SelectedFanData.ProductInfo.BaseInfo.Motortype = "EC") Or (m_SelectedFanData.ProductInfo.BaseInfo.Motortype = "DC") Then
                        ' Packing data is loaded only for EC or DC motor types.
                        MyGlobal.g_MZFan.GetPackSpecData_EC(m_SelectedFanData.ProductInfo.BaseInfo.ProductName, m_SelectedFanData.ECPackSpecData)
                    Else
                        ' Other motor types get a fresh empty record, so packing data from a
                        ' previously loaded EC or DC product is not shown with this one.
                        m_SelectedFanData.ECPackSpecData = New Class_MZProduct.PackSpecData_EC
                    End If
                Else
                    '未检索到基本信息
                    e.Result &= "NG"
                End If

            Case "ShowCurve"
                e.Result = menuText + ":"  '  "ShowCurve:OK" or "ShowCurve:NG"
                If (MyGlobal.g_MZFan.GetProductInfoByName(proName, m_SelectedFanData.ProductInfo, errInfo) > 0) Then
                    '基本信息检索成功
                    If (MyGlobal.g_MZFan.GetProductTestInfoData(proName, m_SelectedFanData.ProductInfo.BaseInfo.ProductType, m_SelectedFanData.TestInfoData, errInfo) > 0) Then
                        '详细实验数据检索成功
                        e.Result &= "OK"
                    Else
                        ' Here the failure text is a localized message instead of "NG", and the
                        ' completion handler shows any status other than "OK" in a message box.
                        e.Result &= Class_LanguageString.LangConv("Main", "0105", "")
                    End If
                Else
                    '未检索到基本信息
                    e.Result &= "Get fan data failed!"
                End If

            ' Appends the raw return value of the test data lookup after the colon, and the
            ' completion handler does nothing for this command.
            Case "GetTestData" '不显示曲线
                e.Result = menuText + ":"
                If (MyGlobal.g_MZFan.GetProductInfoByName(proName, m_SelectedFanData.ProductInfo, errInfo) > 0) Then
                    '基本信息检索成功
                    e.Result &= MyGlobal.g_MZFan.GetProductTestInfoData(proName, m_SelectedFanData.ProductInfo.BaseInfo.ProductType, m_SelectedFanData.TestInfoData, errInfo)
                Else
                    '未检索到基本信息
                    e.Result &= "NG"
                End If

            Case "Compare"
                Dim i As Integer
                Dim proList() As String
                e.Result = "Compare:"
                proList = Split(proName, "#")
                ' One slot for each "#"-separated name, for example "A#B#C" gives three. ReDim
                ' without Preserve discards any earlier comparison data.
                ReDim m_CompareFanData(proList.GetUpperBound(0))
                For i = 0 To proList.GetUpperBound(0)
                    ' Loading stops at the first product whose base info or test data cannot be
                    ' read, and "NG" is appended once. On full success the status after the colon
                    ' stays empty.
                    If (MyGlobal.g_MZFan.GetProductInfoByName(proList(i), m_CompareFanData(i).ProductInfo, errInfo) > 0) Then
                        '基本信息检索成功
                        If (MyGlobal.g_MZFan.GetProductTestInfoData(proList(i), m_CompareFanData(i).ProductInfo.BaseInfo.ProductType, m_CompareFanData(i).TestInfoData, errInfo) < 1) Then
                            e.Result &= "NG"
                            Exit For
                        End If
                    Else
                        '未检索到基本信息
                        e.Result &= "NG"
                        Exit For
                    End If
                Next

            Case "Search"
                e.Result = "Search:"
                ' The search fills m_SearchResult and appends its return value, which the
                ' completion handler reads as the result count.
                e.Result &= MyGlobal.g_MZFan.ProductSearch(proName, m_SearchResult, errInfo)

            Case "NameSearch"
                e.Result = "NameSearch:"
                e.Result &= MyGlobal.g_MZFan.ProductSearch_MatchName(proName, m_SearchResult, errInfo)

            Case "MemoSearch"
                e.Result = "MemoSearch:"
                e.Result &= MyGlobal.g_MZFan.ProductSearch_MatchMemo(proName, m_SearchResult, errInfo)
        End Select

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork and reads the fields DoWork filled. The part after the
    ''' colon is the status, a message or a count, depending on the command.
    ''' </summary>
    Private Sub BGW_ReadData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW_ReadData.RunWorkerCompleted
        Dim Result As String
        Dim nResultCount As Integer = 0 '检索结果数
        Dim result1 As String = "OK"
        Me.Cursor = g_WaitCursor

        Dim menuItem As String = Split(e.Result, ":")(0)
        Result = Split(e.Result, ":")(1)

        Select Case menuItem
            Case "ShowDetail"  '点击"规格参数"菜单 
                ' Opens the spec form without checking the status, so it shows whatever the last
                ' load left in m_SelectedFanData.
                Dim frmSpecNew As New Form_Spec(m_SelectedFanData)
                frmSpecNew.Show()

            Case "EditProduct"    '点击“产品变更”菜单 
                ' Only products whose IsChecked flag is set need the password, and only until it
                ' has been entered once, because g_AdminConfirmed is set below and not cleared
                ' here.
                If (m_SelectedFanData.ProductInfo.IsChecked = True And g_AdminConfirmed = False) Then '需要密码
                    Dim PassForm As New Dialog_Password()

                    '弹出来密码输入对话框让用户输入密码
                    PassForm.Label_Hint.Text = Class_LanguageString.LangConv("Main", "0087", "")
                    ' The dialog compares the entry against the AdminPassword value read from the
                    ' OPTIONS section of the config file.
                    PassForm.PassConfirm = GetSettingStr("OPTIONS", "AdminPassword", "mz2018", g_CFGFile)
                    ' If the password dialog is cancelled, the branch exits, the editor does not
                    ' open and the flag stays unset.
                    If (Not PassForm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        Exit Select
                    End If
                    g_AdminConfirmed = True
                End If
                Dim NewForm As New Dialog_ProductEdit(m_SelectedFanData.ProductInfo, m_SelectedFanData.TestInfoData)
                NewForm.ShowDialog()

            Case "ShowCurve"   '点击“性能曲线菜单”
                If (Result <> "OK") Then
                    MsgBox(Result)
                    Exit Select
                End If
                Dim SIUnit As Double
                ' Mode 0 takes the density from the density box. Any other mode uses the standard
                ' value of 1.2.
                If (m_SelectingMode = 0) Then
                    SIUnit = Val(TextBox_AirDensity.Text)
                Else
                    SIUnit = 1.2
                End If

                Dim frmCurve As Form_Curve = New Form_Curve(m_SelectedFanData.ProductInfo, m_SelectedFanData.TestInfoData, SIUnit)
                frmCurve.Show()

            Case "GetTestData"  '不显示曲线，仅检索多角度制图所需数据
            Case "Compare"   '多机比较选项
                ' Only an explicit "NG" blocks the compare form. A fully successful load leaves
                ' the status empty.
                If (Result = "NG") Then
                    MsgBox("Read data fail!")
                    Exit Select
                End If
                Dim frmCompare As Form_FanCompare = New Form_FanCompare(m_CompareFanData)
                frmCompare.Show()

            Case "Search", "NameSearch", "MemoSearch" '选型检索
                ' Implicit conversion of the status string, for example "12" becomes 12. A
                ' negative count means the search reported an error.
                nResultCount = Result
                If (nResultCount < 0) Then         'An error occured
                    MsgBox("An error occured in search process!")
                    Exit Select
                End If

                'Get the count of search result and setting the length of result array
                If (nResultCount > 0) Then
                    '结果写入Grid控件中
                    SetResultListRows(m_SearchResult)
                    Label_ResultInfo.Text = Class_LanguageString.LangConv("Main", "0083", "") & CStr(nResultCount)
                    ' A g_MaxDSPCount of zero means no display limit. For example, 250 results
                    ' with a limit of 200 adds the limit in brackets after the count.
                    If (nResultCount > g_MaxDSPCount And (Not g_MaxDSPCount = 0)) Then
                        Label_ResultInfo.Text = Class_LanguageString.LangConv("Main", "0083", "") & CStr(nResultCount) & "(" & Class_LanguageString.LangConv("Main", "0084", "") & CStr(g_MaxDSPCount) & "）"
                    End If
                Else
                    Label_ResultInfo.Text = Class_LanguageString.LangConv("Main", "0085", "")
                End If
                Me.Button_Query.Enabled = True
                ' The name search button comes back only when the name box holds real text, not
                ' blanks or the placeholder.
                If ((Not TextBox_ProductName.Text.Trim() = "") And (TextBox_ProductName.Text.Trim() <> m_HintStr)) Then
                    Me.Button_NameSearch.Enabled = True
                End If
                ' Edit and delete are turned off because a new result list has no selected row
                ' yet.
                FanSelMain.MenuItem_ProductEdit.Enabled = False
                FanSelMain.MenuItem_ProductDel.Enabled = False

        End Select

        ' Restores the cursor after every branch, including ones that left early with Exit Select.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' radiobutton checked changed
    ''' 按标准空气密度
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadioButton_StandardDensity_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_StandardDensity.CheckedChanged
        ' Standard conditions are sea level and 20 degrees, which give density 1.2 from the
        ' altitude formula. All three boxes are locked while this option is selected.
        If Me.RadioButton_StandardDensity.Checked Then
            TextBox_AirDensity.Text = "1.2"
            TextBox_Altitude.Text = "0"
            TextBox_suctionT.Text = "20"
            TextBox_AirDensity.Enabled = False
            TextBox_Altitude.Enabled = False
            TextBox_suctionT.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 按输入空气密度
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadioButton_AirDensity_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_AirDensity.CheckedChanged
        ' When checked, the density box becomes the input and altitude and temperature are locked.
        ' When unchecked the enables are reversed, and whichever radio button is now checked sets
        ' its own state in its handler.
        If Me.RadioButton_AirDensity.Checked Then
            Dim p0, dbAirDensity As Double
            Dim air_Suction_temperature As Double
            Dim air_Altitude As Double
            p0 = 1.2
            air_Suction_temperature = Val(TextBox_suctionT.Text) '机组吸气温度范围为-20到60摄氏度 20180702
            air_Altitude = Val(TextBox_Altitude.Text) '机组海拔

            dbAirDensity = Math.Round(p0 * (293.15 / (273.15 + air_Suction_temperature)) * (1 - (air_Altitude / 10000)), 2)
            TextBox_AirDensity.Enabled = True
            TextBox_Altitude.Enabled = False
            TextBox_suctionT.Enabled = False
        Else
            TextBox_AirDensity.Enabled = False
            TextBox_Altitude.Enabled = True
            TextBox_suctionT.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 按海拔和温度
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadioButton_Altitude_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Altitude.CheckedChanged
        If Me.RadioButton_Altitude.Checked Then
            Dim p0, dbAirDensity As Double
            Dim air_Suction_temperature As Double
            Dim air_Altitude As Double
            p0 = 1.2
            air_Suction_temperature = Val(TextBox_suctionT.Text) '机组吸气温度
            air_Altitude = Val(TextBox_Altitude.Text) '机组海拔

            ' Density is 1.2 × 293.15/(273.15+T) × (1 − altitude/10000), rounded to two places.
            ' For example, T=40 and altitude 1000 give 1.2 × 0.93613 × 0.9 = 1.011, shown as
            ' "1.01".
            dbAirDensity = Math.Round(p0 * (293.15 / (273.15 + air_Suction_temperature)) * (1 - (air_Altitude / 10000)), 2)
            TextBox_AirDensity.Text = Format(dbAirDensity, "0.00")
            TextBox_AirDensity.Enabled = False
            TextBox_Altitude.Enabled = True
            TextBox_suctionT.Enabled = True
        Else
            TextBox_AirDensity.Enabled = True
            TextBox_Altitude.Enabled = False
            TextBox_suctionT.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Handles Leave for both the altitude and temperature boxes, so leaving either one checks
    ''' both. Each correction exits at once, so a value that was pulled back into range only reaches
    ''' the density on a later Leave.
    ''' </summary>
    Private Sub TextBox_Altitude_Leave(sender As Object, e As EventArgs) Handles TextBox_suctionT.Leave, TextBox_Altitude.Leave
        ' Altitude is checked before temperature, and at most one value is corrected each time.
        ' Altitude is kept between 0 and 4000 and temperature between −20 and 60.
        If Me.TextBox_Altitude.Text.Trim() = "" Then
            MsgBox("Input can not be null")
            Me.TextBox_Altitude.Text = "0"
            Exit Sub
        ElseIf (Val(Me.TextBox_Altitude.Text) < 0) Then
            MsgBox("Input undersized 0")
            Me.TextBox_Altitude.Text = "0"
            Exit Sub
        ElseIf (Val(Me.TextBox_Altitude.Text) > 4000) Then
            MsgBox("Input oversized 4000")
            Me.TextBox_Altitude.Text = "4000"
            Exit Sub
        ElseIf Me.TextBox_suctionT.Text.Trim() = "" Then
            MsgBox("Input can not be null")
            Me.TextBox_suctionT.Text = "20"
            Exit Sub
        ElseIf (Val(Me.TextBox_suctionT.Text) < -20) Then
            MsgBox("Input undersized -20")
            Me.TextBox_suctionT.Text = "-20"
            Exit Sub
        ElseIf (Val(Me.TextBox_suctionT.Text) > 60) Then
            MsgBox("Input oversized 60")
            Me.TextBox_suctionT.Text = "60"
            Exit Sub
        Else '按海拔取密度
            ' Both inputs are stored as Integer, so a fractional entry is rounded to a whole
            ' number before the formula, for example 20.6 becomes 21.
            Dim p0, dbAirDensity As Double
            Dim air_Suction_temperature As Integer '机组吸气温度
            Dim air_Altitude As Integer '机组海拔
            p0 = 1.2
            air_Suction_temperature = Val(Me.TextBox_suctionT.Text)
            air_Altitude = Val(Me.TextBox_Altitude.Text)

            dbAirDensity = Math.Round(p0 * (293.15 / (273.15 + air_Suction_temperature)) * (1 - (air_Altitude / 10000)), 2)
            ' Overwrites the density box on every valid leave, whichever radio button is selected.
            Me.TextBox_AirDensity.Text = Format(dbAirDensity, "0.00")

        End If
    End Sub


    ''' <summary>
    ''' A blank entry is reset to 1.20, and typed values are kept between 0.78 and 1.6.
    ''' </summary>
    Private Sub TextBox_AirDensity_Leave(sender As Object, e As EventArgs) Handles TextBox_AirDensity.Leave
        If Me.TextBox_AirDensity.Text.Trim() = "" Then
            MsgBox("Input can not be null")
            Me.TextBox_AirDensity.Text = "1.20"
            Exit Sub
        ElseIf (Val(Me.TextBox_AirDensity.Text) < 0.78) Then
            MsgBox("Input undersized 0.78")
            Me.TextBox_AirDensity.Text = "0.78"
            Exit Sub
        ElseIf (Val(Me.TextBox_AirDensity.Text) > 1.6) Then
            MsgBox("Input oversized 1.6")
            Me.TextBox_AirDensity.Text = "1.6"
            Exit Sub
        End If
    End Sub

End Class
