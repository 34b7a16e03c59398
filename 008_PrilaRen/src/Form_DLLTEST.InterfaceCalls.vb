' Event handlers for a form that calls Class_MZProduct functions one at a time and shows what each
' returns. Every handler follows the same sequence. It checks the required input box, then clears
' that tab's output boxes. It pumps pending messages and sets the wait cursor. It then makes one
' Class_MZProduct call, passing StringBuilder buffers created with a fixed initial capacity, and
' afterwards reads those buffers and shows them beside the Integer return code. If any exception
' occurs, a message box shows it, and the return box gets the localized string under key 1406 for
' this form followed by the exception message.
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Threading.Thread
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form_DLLTEST
    Inherits System.Windows.Forms.Form


#Region "Tab: GET_INLET_TYPE"
    ''' <summary>
    ''' Reads a language code from its box, converts it to Integer, and shows the inlet type list,
    ''' error text and return code that GET_INLET_TYPE produces.
    ''' </summary>
    Private Sub Button_GetInletType_Click(sender As Object, e As EventArgs) Handles Button_GetInletType.Click
        ' Both buffers start with a capacity of 4000 characters. Only their final ToString
        ' contents are used, after the call returns.
        Dim ErrInfo As New StringBuilder(4000)
        Dim GETInletTypeBuffer As New StringBuilder(4000)
        Dim RetInt As Integer

        ' Only a box that is exactly empty is rejected. Text made of spaces gets past this check
        ' and then fails in CInt inside the Try, so the Catch reports it instead of this message
        ' box. The value 48 is the exclamation icon style.
        If RichTextBox_Language_GetInletType.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        ' The boxes are cleared before the call so that a call that throws leaves them empty
        ' rather than showing results from an earlier click.
        RichTextBox_TypeList_GetInletType.Text = ""
        RichTextBox_Errinfo_GetInletType.Text = ""
        RichTextBox_Return_GetInletType.Text = ""

        ' Lets the cleared boxes repaint before the call, which runs on the UI thread and blocks
        ' it.
        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' CInt rounds fractional text to the nearest even integer, so "2.5" becomes 2 and
            ' "3.5" becomes 4. Non-numeric text throws here, before GET_INLET_TYPE is reached.
            RetInt = Class_MZProduct.GET_INLET_TYPE(GETInletTypeBuffer, ErrInfo, CInt(RichTextBox_Language_GetInletType.Text))
            RichTextBox_TypeList_GetInletType.Text = GETInletTypeBuffer.ToString
            RichTextBox_Errinfo_GetInletType.Text = ErrInfo.ToString
            ' The Integer return code is placed in a text property through implicit conversion.
            ' The error text is shown whatever the return code is.
            RichTextBox_Return_GetInletType.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Only the return box gets the exception text. The type list and error boxes stay
            ' empty from the clearing above.
            RichTextBox_Return_GetInletType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        ' Runs after both the success path and the Catch path, so the wait cursor is restored
        ' either way.
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_MASK_TYPE"
    ''' <summary>
    ''' Same sequence as the inlet handler, but it calls GET_MASK_TYPE and writes to the mask tab's
    ''' boxes.
    ''' </summary>
    Private Sub Button_GetMaskTYpe_Click(sender As Object, e As EventArgs) Handles Button_GetMaskType.Click
        Dim ErrInfo As New StringBuilder(4000)
        Dim GetMaskTypeBuffer As New StringBuilder(4000)
        Dim RetInt As Integer

        If RichTextBox_Language_GetMaskType.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_TypeList_GetMaskType.Text = ""
        RichTextBox_ErrInfo_GetMaskType.Text = ""
        RichTextBox_Return_GetMaskType.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' The language code goes through the same CInt conversion and rounding as in the inlet
            ' handler.
            RetInt = Class_MZProduct.GET_MASK_TYPE(GetMaskTypeBuffer, ErrInfo, CInt(RichTextBox_Language_GetMaskType.Text))
            RichTextBox_TypeList_GetMaskType.Text = GetMaskTypeBuffer.ToString
            RichTextBox_ErrInfo_GetMaskType.Text = ErrInfo.ToString
            RichTextBox_Return_GetMaskType.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetMaskType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_PHASE_TYPE"
    ''' <summary>
    ''' Same sequence, calling GET_PHASE_TYPE with the language code from the phase tab.
    ''' </summary>
    Private Sub Button_GetPhaseType_Click(sender As Object, e As EventArgs) Handles Button_GetPhaseType.Click
        Dim ErrInfo As New StringBuilder(4000)
        Dim GetPhaseTypeBuffer As New StringBuilder(4000)
        Dim RetInt As Integer

        If RichTextBox_Language_GetPhaseType.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_TypeList_GetPhaseType.Text = ""
        RichTextBox_ErrInfo_GetPhaseType.Text = ""
        RichTextBox_Return_GetPhaseType.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' A conversion failure here skips the call entirely and ends up in the Catch below.
            RetInt = Class_MZProduct.GET_PHASE_TYPE(GetPhaseTypeBuffer, ErrInfo, CInt(RichTextBox_Language_GetPhaseType.Text))
            RichTextBox_TypeList_GetPhaseType.Text = GetPhaseTypeBuffer.ToString
            RichTextBox_ErrInfo_GetPhaseType.Text = ErrInfo.ToString
            RichTextBox_Return_GetPhaseType.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetPhaseType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_MATERIAL_TYPE"
    ''' <summary>
    ''' Same sequence, calling GET_MATERIAL_TYPE with the language code from the material tab.
    ''' </summary>
    Private Sub Button_GetMaterialType_Click(sender As Object, e As EventArgs) Handles Button_GetMaterialType.Click
        Dim ErrInfo As New StringBuilder(4000)
        Dim GetMaterialTypeBuffer As New StringBuilder(4000)
        Dim RetInt As Integer

        If RichTextBox_Language_GetMaterialType.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_Typelist_GetMaterialType.Text = ""
        RichTextBox_ErrInfo_GetMaterialType.Text = ""
        RichTextBox_Return_GetMaterialType.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' The buffer is read only after the call returns, so a call that throws leaves the
            ' type list box empty.
            RetInt = Class_MZProduct.GET_MATERIAL_TYPE(GetMaterialTypeBuffer, ErrInfo, CInt(RichTextBox_Language_GetMaterialType.Text))
            RichTextBox_Typelist_GetMaterialType.Text = GetMaterialTypeBuffer.ToString
            RichTextBox_ErrInfo_GetMaterialType.Text = ErrInfo.ToString
            RichTextBox_Return_GetMaterialType.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetMaterialType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_WHEEL_TYPE"
    ''' <summary>
    ''' Same sequence, calling GET_WHEEL_TYPE with the language code from the wheel tab.
    ''' </summary>
    Private Sub Button_GetWheelType_Click(sender As Object, e As EventArgs) Handles Button_GetWheelType.Click
        Dim ErrInfo As New StringBuilder(4000)
        Dim GetWheelTypeBuffer As New StringBuilder(4000)
        Dim RetInt As Integer

        If RichTextBox_Language_GetWheelType.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_TypeList_GetWheelType.Text = ""
        RichTextBox_ErrInfo_GetWheelType.Text = ""
        RichTextBox_Return_GetWheelType.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' As in the other type handlers, this tab's single input is passed as the third
            ' argument after the two buffers.
            RetInt = Class_MZProduct.GET_WHEEL_TYPE(GetWheelTypeBuffer, ErrInfo, CInt(RichTextBox_Language_GetWheelType.Text))
            RichTextBox_TypeList_GetWheelType.Text = GetWheelTypeBuffer.ToString
            RichTextBox_ErrInfo_GetWheelType.Text = ErrInfo.ToString
            RichTextBox_Return_GetWheelType.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetWheelType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab GetProductList"
    ''' <summary>
    ''' Takes no input and so does no validation. It shows the full product list returned by
    ''' GET_PRODUCTLIST.
    ''' </summary>
    Private Sub Button_GetProductList_Click(sender As Object, e As EventArgs) Handles Button_GetProductList.Click
        'GET Productlist
        Dim ErrInfo As New StringBuilder(4000)
        ' Starts with a capacity of 200000, far larger than the 4000 used by the single-type tabs.
        Dim Result As New stringbuilder(200000)
        Dim RetInt As Integer

        RichTextBox_Result_GetProductlist.Text = ""
        RichTextBox_ErrInfo_GetProductlist.Text = ""
        RichTextBox_return_GetProductList.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' Only the two buffers are passed, with no language or filter argument.
            RetInt = Class_MZProduct.GET_PRODUCTLIST(Result, ErrInfo)
            RichTextBox_Result_GetProductlist.Text = Result.ToString
            RichTextBox_ErrInfo_GetProductlist.Text = ErrInfo.ToString
            RichTextBox_return_GetProductList.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_return_GetProductList.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_PRODUCT_INFO"
    ''' <summary>
    ''' Requires a product name. The field list is optional and is passed even when it is empty.
    ''' </summary>
    Private Sub Button_GetProductInfo_Click(sender As Object, e As EventArgs) Handles Button_GetProductInfo.Click
        Dim ErrInfo As New StringBuilder(4000)
        Dim strFieldList As String
        Dim GetProductInfo As New StringBuilder(4000)
        Dim RetInt As Integer

        If RichTextBox_ProductName_GetProductInfo.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_ProductInfo_GetProductInfo.Text = ""
        RichTextBox_ErrInfo_GetProductInfo.Text = ""
        RichTextBox_Return_GetProductInfo.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' The field list is trimmed but the product name is not, so any spaces around the name
            ' reach GET_PRODUCT_INFO unchanged.
            strFieldList = RichTextBox_FieldList_GetProductInfo.Text.Trim
            ' Argument order is product name, field list, then the result and error buffers.
            RetInt = Class_MZProduct.GET_PRODUCT_INFO(RichTextBox_ProductName_GetProductInfo.Text, strFieldList, GetProductInfo, ErrInfo)
            RichTextBox_ProductInfo_GetProductInfo.Text = GetProductInfo.ToString
            RichTextBox_ErrInfo_GetProductInfo.Text = ErrInfo.ToString
            RichTextBox_Return_GetProductInfo.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetProductInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_PRODUCT_TESTINFO"
    ''' <summary>
    ''' Requires a product name and shows the test information that GET_PRODUCT_TESTINFO returns for
    ''' it.
    ''' </summary>
    Private Sub Button_GetProductTestInfo_Click(sender As Object, e As EventArgs) Handles Button_GetProductTestInfo.Click
        Dim ErrInfo As New StringBuilder(4000)
        Dim RetInt As Integer
        Dim TestInfo As New StringBuilder(4000)

        If RichTextBox_ProductName_GetProductTestInfo.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_TestInfo.Text = ""
        RichTextBox_ErrInfo_GetProductTestInfo.Text = ""
        RichTextBox_Return_GetProductTestInfo.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' The name is passed as text with no conversion, so only an empty box is caught before
            ' the call.
            RetInt = Class_MZProduct.GET_PRODUCT_TESTINFO(RichTextBox_ProductName_GetProductTestInfo.Text, TestInfo, ErrInfo)
            RichTextBox_TestInfo.Text = TestInfo.ToString
            RichTextBox_ErrInfo_GetProductTestInfo.Text = ErrInfo.ToString
            RichTextBox_Return_GetProductTestInfo.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetProductTestInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_TESTINFO_BYID"
    ''' <summary>
    ''' The test ID is passed as a string rather than converted with CInt, so non-numeric IDs are
    ''' not rejected by this form.
    ''' </summary>
    Private Sub Button_GetTestInfoByID_Click(sender As Object, e As EventArgs) Handles Button_GetTestInfoByID.Click
        Dim ErrInfo As New StringBuilder(4000)
        ' Holds the return code, just as RetInt does in the other handlers.
        Dim applicationResult As Integer
        Dim TestInfo As New StringBuilder(4000)

        If RichTextBox_TestID_GetTestInfoByID.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_TestInfo_GetTestInfoByID.Text = ""
        RichTextBox_ErrInfo_GetTestInfoByID.Text = ""
        RichTextBox_Return_GetTestInfoByID.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            applicationResult = Class_MZProduct.GET_TESTINFO_BYID(RichTextBox_TestID_GetTestInfoByID.Text, TestInfo, ErrInfo)
            RichTextBox_TestInfo_GetTestInfoByID.Text = TestInfo.ToString
            RichTextBox_ErrInfo_GetTestInfoByID.Text = ErrInfo.ToString
            RichTextBox_Return_GetTestInfoByID.Text = applicationResult
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetTestInfoByID.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_PRODUCT_TESTDATA"
    ''' <summary>
    ''' Requires a test ID and shows the test data that GET_PRODUCT_TESTDATA returns for it.
    ''' </summary>
    Private Sub Button_GetProductTestData_Click(sender As Object, e As EventArgs) Handles Button_GetProductTestData.Click
        Dim ErrInfo As New StringBuilder(4000)
        Dim RetInt As Integer
        ' Starts with a capacity of 500 times 160, which is 80000 characters.
        Dim TestData As New StringBuilder(500 * 160)

        If RichTextBox_TestID_GetProductTestData.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_TestData_GetProductTestData.Text = ""
        RichTextBox_ErrInfo_GetProductTestData.Text = ""
        RichTextBox_Return_GetProductTestData.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' The ID text is passed untrimmed, in the same way as on the test-info-by-ID tab.
            RetInt = Class_MZProduct.GET_PRODUCT_TESTDATA(RichTextBox_TestID_GetProductTestData.Text, TestData, ErrInfo)
            RichTextBox_TestData_GetProductTestData.Text = TestData.ToString
            RichTextBox_ErrInfo_GetProductTestData.Text = ErrInfo.ToString
            RichTextBox_Return_GetProductTestData.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetProductTestData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_TECHNICAL_DATA"
    ''' <summary>
    ''' Requires a product name and shows the technical data that GET_TECHNICAL_DATA returns for it.
    ''' </summary>
    Private Sub Button_GetTechnicalData_Click(sender As Object, e As EventArgs) Handles Button_GetTechnicalData.Click
        Dim ErrInfo As New StringBuilder(4000)
        ' Also starts with a capacity of 80000 (500 times 160).
        Dim TechnicalData As New StringBuilder(500 * 160)
        Dim RetInt As Integer

        If RichTextBox_ProductName_GetTechnicalData.Text = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_Result_GetTechnicalData.Text = ""
        RichTextBox_ErrInfo_GetTechnicalData.Text = ""
        RichTextBox_Return_GetTechnicalData.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            RetInt = Class_MZProduct.GET_TECHNICAL_DATA(RichTextBox_ProductName_GetTechnicalData.Text, TechnicalData, ErrInfo)
            RichTextBox_Result_GetTechnicalData.Text = TechnicalData.ToString
            RichTextBox_ErrInfo_GetTechnicalData.Text = ErrInfo.ToString
            RichTextBox_Return_GetTechnicalData.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetTechnicalData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: SEARCH_PRODUCTS"
    ''' <summary>
    ''' Has no empty-input check, so an empty request string is passed to SEARCH_PRODUCTS as it is.
    ''' </summary>
    Private Sub Button_SearchProducts_Click(sender As Object, e As EventArgs) Handles Button_SearchProducts.Click
        'SearchProduct
        Dim ErrInfo As New StringBuilder(4000)
        ' Starts with a capacity of 500 times 2000, which is 1000000, the largest of any buffer on
        ' this form.
        Dim Result As New StringBuilder(500 * 2000)
        Dim applicationResult As Integer

        RichTextBox_ProductList_SearchProducts.Text = ""
        RichTextBox_ErrInfo_SearchProducts.Text = ""
        RichTextBox_Return_SearchProducts.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try

            ' The request text is passed without trimming, along with the result and error
            ' buffers.
            applicationResult = Class_MZProduct.SEARCH_PRODUCTS(RichTextBox_ReqStr_SearchProducts.Text, Result, ErrInfo)
            RichTextBox_ProductList_SearchProducts.Text = Result.ToString
            RichTextBox_ErrInfo_SearchProducts.Text = ErrInfo.ToString
            RichTextBox_Return_SearchProducts.Text = applicationResult

        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_SearchProducts.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message

        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Tab: GET_GRAPH/"
    ''' <summary>
    ''' Requires both a product name and a graph type. It shows the returned path and loads that
    ''' file into the picture box.
    ''' </summary>
    Private Sub Button_GetGraph_Click(sender As Object, e As EventArgs) Handles Button_GetGraph.Click
        Dim ErrInfo As New StringBuilder(4000)
        Dim Result As New stringbuilder(200000)
        Dim RetInt As Integer

        ' Both values are trimmed before the check, so unlike the other tabs, text made only of
        ' spaces is rejected here. Or evaluates both sides, which is harmless because both are
        ' plain property reads.
        If RichTextBox_ProductName_GetGraph.Text.Trim = "" Or RichTextBox_GrahType_GetGraph.Text.Trim = "" Then
            MsgBox("Input parameters can not be NULL!", 48)
            Exit Sub
        End If

        RichTextBox_GraphPathName_GetGraph.Text = ""
        RichTextBox_ErrInfo_GetGraph.Text = ""
        RichTextBox_Return_GetGraph.Text = ""
        My.Application.DoEvents()

        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' The type text is trimmed before CInt, so " 3 " gives 3. Text that is not a number
            ' throws into the Catch.
            RetInt = Class_MZProduct.GET_GRAPH(RichTextBox_ProductName_GetGraph.Text.Trim, CInt(RichTextBox_GrahType_GetGraph.Text.Trim), Result, ErrInfo)
            RichTextBox_GraphPathName_GetGraph.Text = Result.ToString
            ' An empty path skips image loading; the picture box is cleared and made visible.
            If Len(Result.ToString) > 0 Then
                ' The path is read back from the text box, which was just set from Result, so it
                ' is the same string.
                Class_Function.SetImg(PictureBox_GetGraph, RichTextBox_GraphPathName_GetGraph.Text)
            Else
                PictureBox_GetGraph.Image = Nothing
                PictureBox_GetGraph.Visible = True
            End If

            ' The error text and return code are written only after the image step. If SetImg
            ' throws, they stay empty and the Catch fills the return box instead.
            RichTextBox_ErrInfo_GetGraph.Text = ErrInfo.ToString
            RichTextBox_Return_GetGraph.Text = RetInt
        Catch ex As Exception
            MsgBox(ex.Message)
            RichTextBox_Return_GetGraph.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub


#End Region

#Region "CALC_FANGRID"
    ''' <summary>
    ''' Passes the input box text unchecked to CALC_FANGRID and shows the output, error text and
    ''' return code.
    ''' </summary>
    Private Sub Button_CALC_FANGRID_Click(sender As Object, e As EventArgs) Handles Button_CALC_FANGRID.Click
        Dim ErrInfo As New StringBuilder(4000)
        ' Starts with a capacity of 1000000, the same as the search buffer.
        Dim Output As New stringbuilder(500 * 2000)
        Dim RetInt As Integer

        RichTextBox_OUT1_FanGrid.Text = ""
        RichTextBox_ERR_FanGrid.Text = ""
        RichTextBox_RCODE_FanGrid.Text = ""

        My.Application.DoEvents()
        Me.Cursor = MyGlobal.g_WaitCursor
        Try
            ' Empty input is allowed, and how it is handled is left to CALC_FANGRID.
            RetInt = Class_MZProduct.CALC_FANGRID(RichTextBox_INPUT_FanGrid.Text, Output, ErrInfo)
            RichTextBox_OUT1_FanGrid.Text = Output.ToString
            RichTextBox_ERR_FanGrid.Text = ErrInfo.ToString
            RichTextBox_RCODE_FanGrid.Text = RetInt

        Catch ex As Exception
            MsgBox(ex.Message)
            ' On an exception, the return code box shows the localized prefix followed by the
            ' message, in place of a number.
            RichTextBox_RCODE_FanGrid.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class
