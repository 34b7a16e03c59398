' Partial form code that filters keystrokes in the product editor's numeric text boxes, validates
' a saved product before it may be marked as checked, and toggles that checked state behind a
' password dialog. It also lets the user pick or refresh the photo, wiring and drawing images by
' ID. Most handlers read or update the m_OldProductInfo snapshot and the m_TestInfoData field, and
' do their database work through g_MZFan. Selecting an image writes its ID into a text box, whose
' TextChanged handler enables the matching update button; that button reloads the picture by ID.
' Checking reads m_OldProductInfo rather than the controls, so it refuses to run while edits are
' unsaved.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Data.OleDb

Partial Public Class Dialog_ProductEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared KeyPress filter for whole-number fields. Digits, Backspace and character code 127 are
    ''' passed on to the text box. Every other key, including minus, point and letters, is swallowed
    ''' by setting Handled. Example: typing "12a" leaves "12".
    ''' </summary>
    Private Sub TextBox_InputLimit_Integer(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Pole.KeyPress, TextBox_AmbTempMax.KeyPress, _
        TextBox_Size.KeyPress, TextBox_BladesCount.KeyPress, TextBox_PhotoID.KeyPress, TextBox_DrawingID.KeyPress, TextBox_WiringIDCH.KeyPress, TextBox_Deepth.KeyPress, TextBox_Width.KeyPress, TextBox_Height.KeyPress, TextBox_WiringIDEN.KeyPress

        Dim photoid As Char = e.KeyChar

        If Char.IsDigit(photoid) Or photoid = ChrW(Keys.Back) Or photoid = ChrW(127) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' KeyPress filter for fields holding one decimal number. Digits, Backspace, code 127 and "."
    ''' pass, except that a point is swallowed when the box's current text already holds one.
    ''' Example: with "3.5" shown, typing "." is dropped while "7" is accepted.
    ''' </summary>
    Private Sub TextBox_InputLimit_Double(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Capacitor.KeyPress, TextBox_Price.KeyPress, TextBox_Weight.KeyPress, TextBox_ImpellerDiameter.KeyPress, TextBox_KFactor.KeyPress

        Dim photoid As Char = e.KeyChar

        'only allow one decimal point

        If Char.IsDigit(photoid) Or photoid = ChrW(Keys.Back) Or photoid = ChrW(127) Or photoid = "." Then
            ' sender is used late-bound as the text box that raised the event. InStr returns a
            ' 1-based position or 0, so any existing point blocks a new one.
            If photoid = "." And InStr(sender.Text, ".") > 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Speed filter: like the integer filter, but it also lets "/" through so several whole numbers
    ''' can be typed in one box, such as "1400/1600". The count and position of slashes are not
    ''' limited here.
    ''' </summary>
    Private Sub TextBox_InputLimit_MultiInt(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Speed.KeyPress

        Dim photoid As Char = e.KeyChar

        If Char.IsDigit(photoid) Or photoid = ChrW(Keys.Back) Or photoid = ChrW(127) Or photoid = "/" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' AirFlow filter: accepts the speed filter's set plus "@", so input such as "500/600@100"
    ''' passes key by key. The structure of the text is not checked.
    ''' </summary>
    Private Sub TextBox_InputLimit_MultiInt_AirFlow(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_AirFlow.KeyPress

        Dim photoid As Char = e.KeyChar

        If Char.IsDigit(photoid) Or photoid = ChrW(Keys.Back) Or photoid = ChrW(127) Or photoid = "/" Or photoid = "@" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Filter for fields that may list several decimal values separated by "/", such as "0.5/0.6".
    ''' Unlike the single-value decimal filter, it places no limit on how many points are typed.
    ''' </summary>
    Private Sub TextBox_InputLimit_MultiDouble(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Power.KeyPress, TextBox_Current.KeyPress, TextBox_Voltage.KeyPress, TextBox_Noise.KeyPress

        Dim photoid As Char = e.KeyChar

        If Char.IsDigit(photoid) Or photoid = ChrW(Keys.Back) Or photoid = ChrW(127) Or photoid = "." Or photoid = "/" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the import dialog modally for the current product. Only when that dialog reports
    ''' m_ImportedOK does it call GetProductTestInfoData with the product's name, type and
    ''' m_TestInfoData, then redraw with LoadTestInfo. Cancelling leaves the shown data as it was.
    ''' </summary>
    Private Sub Button_ImportTestInfo_Click(sender As Object, e As EventArgs) Handles Button_ImportTestInfo.Click
        Dim f_import As Form_import
        f_import = New Form_import(m_OldProductInfo.BaseInfo.ProductName)
        f_import.ShowDialog()
        If f_import.m_ImportedOK = True Then
            Dim ExecuteStr As String = ""
            ' ExecuteStr is passed in and not read afterwards.
            g_MZFan.GetProductTestInfoData(m_OldProductInfo.BaseInfo.ProductName, m_OldProductInfo.BaseInfo.ProductType, m_TestInfoData, ExecuteStr)
            LoadTestInfo()
        End If

    End Sub
    ''' <summary>
    ''' Writes edited test info and its data rows back by ID after confirmation prompts, returning
    ''' True only when every update call succeeds.
    ''' </summary>
    Private Function SaveTestData(ByVal TestInfo As Class_MZProduct.TestInfo, ByVal TestData() As Class_MZProduct.TestData) As Boolean

        Dim ExecuteStr As String
        Dim OldTestInfo As Class_MZProduct.TestInfo
        OldTestInfo = New Class_MZProduct.TestInfo
        ExecuteStr = "OK"

        ' A result of 0 from IsProductExist stops the save with a message naming the product.
        If g_MZFan.IsProductExist(TestInfo.ProductName, ExecuteStr) = 0 Then
            MsgBox(TestInfo.ProductName + Class_LanguageString.LangConv("Dialog_ProductEdit", "0654", "") + Chr(10) + Class_LanguageString.LangConv("Dialog_ProductEdit", "0655", ""), vbExclamation)
            Return False
        Else
            ' When the existing record for this TestID can be read, the user confirms either
            ' moving it from another product (names differ) or overwriting it (same product).
            ' Answering No returns False with nothing written. If the lookup fails, the save goes
            ' ahead without a prompt.
            If g_MZFan.GetTestInfoByID(TestInfo.TestID, OldTestInfo, ExecuteStr) Then
                If TestInfo.ProductName <> OldTestInfo.ProductName Then
                    If MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0656", "") + OldTestInfo.ProductName + Class_LanguageString.LangConv("Dialog_ProductEdit", "0657", ""), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Return False
                    End If
                Else

                    If MsgBox(TestInfo.TestID + Class_LanguageString.LangConv("Dialog_ProductEdit", "0658", ""), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Return False
                    End If
                End If
            End If
        End If

        'Update TestInfo
        Try
            ' The header record is updated first and the rows follow in array order. The first
            ' failing row returns False without a message, leaving rows already written in place.
            ' A Nothing TestData array raises inside the Try, so the message box shows and False
            ' is returned.
            If g_MZFan.UpdateTestInfoByTestID(TestInfo.TestID, TestInfo, ExecuteStr) = True Then
                For i = 0 To TestData.GetUpperBound(0)
                    If g_MZFan.UpdateTestDataByID(TestData(i).TestDataID, TestData(i), ExecuteStr) = False Then
                        Return False
                    End If
                Next
            Else
                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0659", "") & ExecuteStr.ToString)
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Checks a product against the rules required before it can be marked checked, stopping at the
    ''' first rule that fails. InfoStr then holds that rule's message, so reordering the checks
    ''' changes which message the user sees. On success InfoStr is "OK".
    ''' </summary>
    Private Function ProductInfoCheck(ByVal ProductInfo As Class_MZProduct.ProductExtendInfo, ByRef InfoStr As String) As Boolean

        If IsNothing(ProductInfo) Then
            InfoStr = "Undefined product information!"
            Return False
        End If


        '基本信息中必填项检查
        If ProductInfo.BaseInfo.ProductName.Trim = "" Then
            InfoStr = "Illegal Product Name!"
            Return False
        End If

        ' Motor type must equal one of the three literal strings.
        If (ProductInfo.BaseInfo.Motortype <> "AC" And ProductInfo.BaseInfo.Motortype <> "EC" And ProductInfo.BaseInfo.Motortype <> "DC") Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0660", "")
            Return False
        End If

        If ProductInfo.BaseInfo.ProductSize < 1 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0661", "")
            Return False
        End If

        If ProductInfo.BaseInfo.Phase < 1 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0662", "")
            Return False
        End If
        ' Pole must be an even number of at least 2: 4 passes, while 3 fails the Mod test and 0
        ' fails the lower bound.
        If ProductInfo.BaseInfo.Pole < 2 Or ProductInfo.BaseInfo.Pole Mod 2 <> 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0663", "")
            Return False
        End If

        ' Voltage, power, current, air flow, speed and noise are strings, so each check below
        ' rejects only the exact text "0". Values such as "0.0" or "220/230" are not caught by
        ' these tests.
        If ProductInfo.BaseInfo.Voltage = "0" Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0664", "")
            Return False
        End If

        ' Frequency must be one of the four listed strings; "50 / 60" with spaces, for example,
        ' fails.
        If (ProductInfo.BaseInfo.Frequency <> "50" And ProductInfo.BaseInfo.Frequency <> "60" And ProductInfo.BaseInfo.Frequency <> "50/60" And ProductInfo.BaseInfo.Frequency <> "N/A") Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0665", "")
            Return False
        End If

        If ProductInfo.BaseInfo.Power = "0" Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0666", "")
            Return False
        End If

        If ProductInfo.BaseInfo.Current = "0" Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0667", "")
            Return False
        End If

        If ProductInfo.BaseInfo.AirFlow = "0" Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0668", "")
            Return False
        End If

        If ProductInfo.BaseInfo.Speed = "0" Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0669", "")
            Return False
        End If

        If ProductInfo.BaseInfo.Noise = "0" Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0670", "")
            Return False
        End If
        ' The ambient range must straddle zero: max 60 with min -20 passes, but a min of 0 or a
        ' max of 0 fails.
        If ProductInfo.BaseInfo.AmbTempMax <= 0 Or ProductInfo.BaseInfo.AmbTempMin >= 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0671", "")
            Return False
        End If

        If ProductInfo.BaseInfo.Weight <= 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0672", "")
            Return False
        End If
        If ProductInfo.BaseInfo.Wheeltype < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0673", "")
            Return False
        End If

        If ProductInfo.BaseInfo.BladeType < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0674", "")
            Return False
        End If

        If ProductInfo.BaseInfo.InletType < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0675", "")
            Return False
        End If

        ' Blade count is only enforced for product types 8 and 9; other types may carry a negative
        ' count.
        If ProductInfo.BaseInfo.BladesCount < 0 And (ProductInfo.BaseInfo.ProductType = 8 Or ProductInfo.BaseInfo.ProductType = 9) Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0676", "")
            Return False
        End If

        If ProductInfo.BaseInfo.MaskType < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0677", "")
            Return False
        End If

        ' Accessory flags take 0, 1 or 99. Example: SquarePlate 2 gives (False Or True) And True
        ' and fails, while 99 gives (False Or True) And False and passes. The same pattern applies
        ' to the flags below, except Rotation, which has no 99 case.
        If (ProductInfo.BaseInfo.SquarePlate < 0 Or ProductInfo.BaseInfo.SquarePlate > 1) And ProductInfo.BaseInfo.SquarePlate <> 99 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0678", "")
            Return False
        End If

        If (ProductInfo.BaseInfo.RoundNozzle < 0 Or ProductInfo.BaseInfo.RoundNozzle > 1) And ProductInfo.BaseInfo.RoundNozzle <> 99 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0679", "")
            Return False
        End If

        If ProductInfo.BaseInfo.Rotation < 0 Or ProductInfo.BaseInfo.Rotation > 1 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0680", "")
            Return False
        End If


        If (ProductInfo.BaseInfo.Volute < 0 Or ProductInfo.BaseInfo.Volute > 1) And ProductInfo.BaseInfo.Volute <> 99 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0681", "")
            Return False
        End If

        If (ProductInfo.BaseInfo.AirCollector < 0 Or ProductInfo.BaseInfo.AirCollector > 1) And ProductInfo.BaseInfo.AirCollector <> 99 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0682", "")
            Return False
        End If

        If (ProductInfo.BaseInfo.Chassis < 0 Or ProductInfo.BaseInfo.Chassis > 1) And ProductInfo.BaseInfo.Chassis <> 99 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0683", "")
            Return False
        End If

        If (ProductInfo.BaseInfo.Bracket < 0 Or ProductInfo.BaseInfo.Bracket > 1) And ProductInfo.BaseInfo.Bracket <> 99 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0684", "")
            Return False
        End If
        If (ProductInfo.BaseInfo.Panel < 0 Or ProductInfo.BaseInfo.Panel > 1) And ProductInfo.BaseInfo.Panel <> 99 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0685", "")
            Return False
        End If

        ' Controler allows 0 to 2 plus 99, one value wider than the other flags.
        If (ProductInfo.BaseInfo.Controler < 0 Or ProductInfo.BaseInfo.Controler > 2) And ProductInfo.BaseInfo.Controler <> 99 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0686", "")
            Return False
        End If

        If ProductInfo.BaseInfo.ImpellerMaterial < 1 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0687", "")
            Return False
        End If

        Dim OutInfo() As String
        Dim SearchStr As String
        ReDim OutInfo(0)
        SearchStr = ""

        ' Test data is taken from the form's m_TestInfoData field, not from ProductInfo, so a
        ' product without loaded or shared test data can't pass.
        If IsNothing(m_TestInfoData) Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0688", "")
            Return False
        End If


        ' Photo, wiring and drawing are each required as non-empty strings.
        If ProductInfo.Photo = "" Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0689", "")
            Return False
        End If

        If ProductInfo.Wiring = "" Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0690", "")
            Return False
        End If

        If ProductInfo.Drawing = "" Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0691", "")
            Return False
        End If

        InfoStr = "OK"
        Return True

    End Function
    ''' <summary>
    ''' Toggles the product's checked state, with the button's caption deciding the direction. When
    ''' it shows the text for key 0539 the product is unchecked and gets checked; otherwise it gets
    ''' unchecked. Both directions require the password dialog to return OK before calling
    ''' SetProductInfoChecked, and the UI only changes after that call succeeds.
    ''' </summary>
    Private Sub Button_Checked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Checked.Click
        Dim InfoStr As String
        Dim ExecuteStr As String
        InfoStr = ""
        ExecuteStr = ""
        Dim passForm As Dialog_Password
        passForm = New Dialog_Password


        Try


            If Button_Checked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0539", "") Then
                ' ProductInfoCheck reads m_OldProductInfo, the saved state, so unsaved edits would
                ' let the checked flag cover values not yet stored. The message tells the user the
                ' product info has changed and must be saved first.
                If IsProductInfoChanged() Then
                    MsgBox("产品信息已经发生变更，请先保存！")
                    Exit Sub
                End If
                '检查是否满足审核条件
                If ProductInfoCheck(Me.m_OldProductInfo, InfoStr) Then
                    '满足审核条件
                    passForm.PassConfirm = GetSettingStr("OPTIONS", "CheckPassword", "YOUR_PASSWORD", g_CFGFile)
                    ' The password the dialog expects is read from the OPTIONS section of
                    ' g_CFGFile just before it is shown.
                    If passForm.ShowDialog() = DialogResult.OK Then
                        ' The product is addressed by the name in TextBox_ProductName. On success
                        ' the caption flips to key 0537 and the label turns green. The snapshot's
                        ' IsChecked and ChangeLog are updated, and FillData_Edit refreshes the
                        ' controls. The main window's list must have a selected item, since
                        ' SelectedItems(0) is indexed.
                        If g_MZFan.SetProductInfoChecked(Me.TextBox_ProductName.Text, 1, ExecuteStr) Then
                            '审核成功只修改UI
                            Me.Label_IsChecked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0536", "")
                            Me.Label_IsChecked.ForeColor = Color.Green
                            Me.Button_Checked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0537", "")
                            Me.m_OldProductInfo.IsChecked = True
                            Me.m_OldProductInfo.BaseInfo.ChangeLog = ExecuteStr
                            Me.FillData_Edit()
                            g_MainWin.ListView_result.SelectedItems(0).ForeColor = Color.Black
                        Else
                            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0692", ""))
                        End If
                    End If
                Else

                    ' A failed rule check doesn't block checking. The user sees the reason with No
                    ' as the default button and may still continue, going through the same
                    ' password and update steps as above.
                    If MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0693", "") & InfoStr & vbCrLf & vbCrLf & Class_LanguageString.LangConv("Dialog_ProductEdit", "0694", ""), MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        passForm.PassConfirm = GetSettingStr("OPTIONS", "CheckPassword", "YOUR_PASSWORD", g_CFGFile)
                        If passForm.ShowDialog() = DialogResult.OK Then
                            If g_MZFan.SetProductInfoChecked(Me.TextBox_ProductName.Text, 1, ExecuteStr) Then
                                '审核成功只修改UI
                                Me.Label_IsChecked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0536", "")
                                Me.Label_IsChecked.ForeColor = Color.Green
                                Me.Button_Checked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0537", "")
                                Me.m_OldProductInfo.IsChecked = True
                                Me.m_OldProductInfo.BaseInfo.ChangeLog = ExecuteStr
                                Me.FillData_Edit()
                                g_MainWin.ListView_result.SelectedItems(0).ForeColor = Color.Black
                            Else
                                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0692", ""))
                            End If
                        End If
                    Else
                        Exit Sub
                    End If
                End If
            Else


                ' Unchecking asks for confirmation with No as the default, then the password, then
                ' writes 0. A failed write exits before any UI change. Success turns the label and
                ' list item red and restores the 0539 caption, so the next click checks again.
                If MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0695", ""), MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    passForm.PassConfirm = GetSettingStr("OPTIONS", "CheckPassword", "YOUR_PASSWORD", g_CFGFile)
                    If passForm.ShowDialog() = DialogResult.OK Then
                        If g_MZFan.SetProductInfoChecked(Me.TextBox_ProductName.Text, 0, ExecuteStr) = False Then
                            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0692", ""))
                            Exit Sub
                        End If
                        '审核取消只修改UI
                        Me.Label_IsChecked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0538", "")
                        Me.Label_IsChecked.ForeColor = Color.Red
                        Me.Button_Checked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0539", "")
                        Me.m_OldProductInfo.IsChecked = False
                        Me.m_OldProductInfo.BaseInfo.ChangeLog = ExecuteStr
                        Me.FillData_Edit()
                        g_MainWin.ListView_result.SelectedItems(0).ForeColor = Color.Red
                    Else
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception, including one from indexing the main window list, ends here as a
            ' message; database changes made before it stay.
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Lets the user pick an image from the electric photo library (type 1) in Form_PicSelect. The
    ''' button is disabled and the wait cursor shown while the modal picker is open, and both are
    ''' restored afterwards. On OK the picked ID goes into TextBox_PhotoID, which fires its
    ''' TextChanged handler, and the picked file is shown in PictureBox_Photo.
    ''' </summary>
    Private Sub Button_PhotoSelect_Click(sender As Object, e As System.EventArgs) Handles Button_SelectPhoto.Click
        Me.Cursor = g_WaitCursor
        Me.Button_SelectPhoto.Enabled = 0

        Dim Pic_type As Integer     '1---eletric photo的库，2----wiring diagram的库 3-----drawing的库
        Dim Form_PicSelect As Form_PicSelect
        Dim ImgSize As Size = New Size(100, 100)

        Pic_type = 1

        Form_PicSelect = New PrilaRen.Form_PicSelect(Pic_type, ImgSize)
        If (Form_PicSelect.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Me.TextBox_PhotoID.Text = Form_PicSelect.m_SelectedPicID
            Class_Function.SetImg(Me.PictureBox_Photo, Form_PicSelect.m_SelectedPicFile)
        End If

        Me.Button_SelectPhoto.Enabled = 1
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Same flow for the wiring library (type 2). CheckBox_WiringCH decides whether the pick fills
    ''' the Chinese or the English wiring ID and picture, so one dialog serves both slots.
    ''' </summary>
    Private Sub Button_WiringSelect_Click(sender As Object, e As System.EventArgs) Handles Button_WiringSelect.Click

        Me.Cursor = g_WaitCursor
        Me.Button_WiringSelect.Enabled = 0


        Dim Pic_type As Integer     '1---eletric photo的库，2----wiring diagram的库 3-----drawing的库
        Dim Form_PicSelect As Form_PicSelect
        Dim ImgSize As Size = New Size(100, 100)


        Pic_type = 2

        Form_PicSelect = New PrilaRen.Form_PicSelect(Pic_type, ImgSize)
        If (Form_PicSelect.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            If CheckBox_WiringCH.Checked Then
                Me.TextBox_WiringIDCH.Text = Form_PicSelect.m_SelectedPicID
                Class_Function.SetImg(Me.PictureBox_WiringCH, Form_PicSelect.m_SelectedPicFile)
            Else
                Me.TextBox_WiringIDEN.Text = Form_PicSelect.m_SelectedPicID
                Class_Function.SetImg(Me.PictureBox_WiringEN, Form_PicSelect.m_SelectedPicFile)
            End If

        End If

        Me.Button_WiringSelect.Enabled = 1
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Same flow for the drawing library (type 3), passing a wider 230 by 100 size than the other
    ''' two pickers.
    ''' </summary>
    Private Sub Button_DrawingSelect_Click(sender As Object, e As System.EventArgs) Handles Button_DrawingSelect.Click
        Me.Cursor = g_WaitCursor
        Me.Button_DrawingSelect.Enabled = 0

        Dim Pic_type As Integer     '1---eletric photo的库，2----wiring diagram的库 3-----drawing的库
        Dim Form_PicSelect As Form_PicSelect
        Dim ImgSize As Size = New Size(230, 100)

        Pic_type = 3
        Form_PicSelect = New PrilaRen.Form_PicSelect(Pic_type, ImgSize)
        If (Form_PicSelect.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Me.TextBox_DrawingID.Text = Form_PicSelect.m_SelectedPicID
            Class_Function.SetImg(Me.PictureBox_Drawing, Form_PicSelect.m_SelectedPicFile)
        End If


        Me.Button_DrawingSelect.Enabled = 1
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Binding the product to another model's test data is refused when it already has its own,
    ''' shown by m_TestInfoData being set while no base type is entered. Otherwise
    ''' Dialog_SetBaseType gets the product name and current base type. On OK the new base type is
    ''' stored in the snapshot, and test info is queried and loaded again so the shown data follows
    ''' the new base.
    ''' </summary>
    Private Sub Button_SetBase_Click(sender As Object, e As EventArgs) Handles Button_SetBase.Click
        If IsNothing(m_TestInfoData) = False And TextBox_BaseType.Text = "" Then
            MsgBox("本型号产品已经绑定测试数据，不需要再设置与其他型号共享测试数据！", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim SetBaseForm As Dialog_SetBaseType
        SetBaseForm = New Dialog_SetBaseType()
        SetBaseForm.m_CurrentProduct = m_OldProductInfo.BaseInfo.ProductName
        SetBaseForm.m_OldBaseType = TextBox_BaseType.Text
        If SetBaseForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_OldProductInfo.BaseType = SetBaseForm.m_NewBaseType

            Dim ExecuteStr As String = ""
            g_MZFan.GetProductTestInfoData(m_OldProductInfo.BaseInfo.ProductName, m_OldProductInfo.BaseInfo.ProductType, m_TestInfoData, ExecuteStr)
            LoadTestInfo()

        End If
    End Sub

    ''' <summary>
    ''' Reloads the photo preview for the ID typed in TextBox_PhotoID. A text that doesn't parse
    ''' leaves PhotoID at 0, so the query still runs with ID 0. The command's output text is handed
    ''' to SetImg as the picture string.
    ''' </summary>
    Private Sub Button_UpdatePhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UpdatePhoto.Click
        Dim OutputInfoBuilder As New System.Text.StringBuilder(4000)
        Dim ErrorInfoBuilder As New System.Text.StringBuilder(4000)
        Dim PhotoID As Long = 0
        Long.TryParse(TextBox_PhotoID.Text.Trim, PhotoID)
        Class_MZProduct.EXEC_CMD(4, "select [PhotoData] from FanPhotoLib where PhotoID=" & PhotoID.ToString, OutputInfoBuilder, ErrorInfoBuilder)
        Dim picStr As String = OutputInfoBuilder.ToString
        Class_Function.SetImg(Me.PictureBox_Photo, picStr)

    End Sub
    Private Sub Button_UpdateDrawing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UpdateDrawing.Click
        Dim OutputInfoBuilder As New System.Text.StringBuilder(4000)
        Dim ErrorInfoBuilder As New System.Text.StringBuilder(4000)
        Dim DrawingID As Long = 0
        Long.TryParse(TextBox_DrawingID.Text.Trim, DrawingID)
        Class_MZProduct.EXEC_CMD(4, "select [DrawingData] from FanDrawingLib where DrawingID=" & DrawingID.ToString, OutputInfoBuilder, ErrorInfoBuilder)
        Dim picStr As String = OutputInfoBuilder.ToString
        Class_Function.SetImg(Me.PictureBox_Drawing, picStr)
    End Sub

    ''' <summary>
    ''' Reloads both wiring previews, Chinese first and then English, using one pair of builders.
    ''' </summary>
    Private Sub Button_UpdateWiring_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UpdateWiring.Click
        '中文版
        Dim OutputInfoBuilder As New System.Text.StringBuilder(4000)
        Dim ErrorInfoBuilder As New System.Text.StringBuilder(4000)
        Dim WiringID As Long = 0
        Long.TryParse(TextBox_WiringIDCH.Text.Trim, WiringID)
        Class_MZProduct.EXEC_CMD(4, "select [WiringData] from WiringLib where WiringID=" & WiringID.ToString, OutputInfoBuilder, ErrorInfoBuilder)
        Dim picStr As String = OutputInfoBuilder.ToString
        Class_Function.SetImg(Me.PictureBox_WiringCH, picStr)
        '英文版
        OutputInfoBuilder.Clear()
        ' The output builder was cleared just above so the English result isn't appended to the
        ' Chinese one. The ID is reset to 0 so a failed parse doesn't reuse the Chinese ID.
        WiringID = 0
        Long.TryParse(TextBox_WiringIDEN.Text.Trim, WiringID)
        Class_MZProduct.EXEC_CMD(4, "select [WiringData] from WiringLib where WiringID=" & WiringID.ToString, OutputInfoBuilder, ErrorInfoBuilder)
        picStr = OutputInfoBuilder.ToString
        Class_Function.SetImg(Me.PictureBox_WiringEN, picStr)
    End Sub


    ''' <summary>
    ''' Enables the photo update button once the typed ID differs from the saved one. Nothing
    ''' disables it again if the text returns to the saved value.
    ''' </summary>
    Private Sub TextBox_PhotoID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_PhotoID.TextChanged
        If Me.TextBox_PhotoID.Text.Trim <> m_OldProductInfo.BaseInfo.PhotoID.ToString Then
            Me.Button_UpdatePhoto.Enabled = 1
        End If
    End Sub
    Private Sub TextBox_DrawingID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_DrawingID.TextChanged
        If Me.TextBox_DrawingID.Text.Trim <> m_OldProductInfo.BaseInfo.DrawingID.ToString Then
            Me.Button_UpdateDrawing.Enabled = 1
        End If
    End Sub

    ''' <summary>
    ''' Shared by both wiring boxes: a change in either the Chinese or the English ID, compared with
    ''' the saved pair, enables the single wiring update button.
    ''' </summary>
    Private Sub TextBox_WiringID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_WiringIDCH.TextChanged, TextBox_WiringIDEN.TextChanged
        If Me.TextBox_WiringIDCH.Text.Trim <> m_OldProductInfo.BaseInfo.WiringID.ToString Or Me.TextBox_WiringIDEN.Text.Trim <> m_OldProductInfo.BaseInfo.WiringID_EN.ToString Then
            Me.Button_UpdateWiring.Enabled = 1
        End If
    End Sub
    ''' <summary>
    ''' Same rule for the schematic ID and its update button.
    ''' </summary>
    Private Sub TextBox_SchematicID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_SchematicID.TextChanged
        If Me.TextBox_SchematicID.Text.Trim <> m_OldProductInfo.BaseInfo.SchematicID.ToString Then
            Me.Button_UpdateSchematic.Enabled = 1
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the name plate ID and its update button.
    ''' </summary>
    Private Sub TextBox_NamePlateID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_NamePlateID.TextChanged
        If Me.TextBox_NamePlateID.Text.Trim <> m_OldProductInfo.BaseInfo.NamePlateID.ToString Then
            Me.Button_UpdateNamePlate.Enabled = 1
        End If
    End Sub

End Class
