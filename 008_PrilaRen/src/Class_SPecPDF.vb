' Builds a one-page A4 technical specification PDF for a single fan product through the PDF
' library object held in QP. The constructor stores the product data and three chart image paths.
' CompactSpec_Generate starts a fresh document with a top-left origin, refreshes those paths, and
' has CompactSpec_AddContent draw the header, photo, charts, wiring, drawing, parameter list and
' footer before saving under the startup folder. The helpers draw using QP's current font, size
' and alignment, so each text draw first adds a font subset for its exact string and sets a size.
' The text language and the default font follow g_language.
Imports System.Text
Imports PrilaRen.PDFLIB

Partial Public Class Class_SPecPDF


    ''' <summary>
    ''' Source of every product value and image path drawn on the page; it is assigned only in the
    ''' constructor.
    ''' </summary>
    Private _m_fandata As Class_MZProduct.ProductAllData
    ''' <summary>
    ''' Holds one document at a time: NewDocument in CompactSpec_Generate discards whatever was
    ''' drawn before.
    ''' </summary>
    Private QP As PDFLIB.PDFLibrary
    ''' <summary>
    ''' Chart image files placed in the right column; CompactSpec_Generate overwrites all three
    ''' before drawing, so the constructor values matter only until then.
    ''' </summary>
    Private _m_AirFlowFile As String
    Private _m_PowerFile As String
    Private _m_EffFile As String
    Private m_Values_PackSpec_EC As Dialog_ECSpecforPack.PackSpecForEC

    Dim LicenseKey
    Private m_PackSpec_RowWidth As Double
    Private m_StdPageMaxWidth As Double       '标准规格书宽度
    Private m_StdPageContentStart As Point
    Private m_StdPageContentEnd As Point

    ''' <summary>
    ''' Only stores inputs and creates the PDF object; drawing needs CompactSpec_Generate to create
    ''' the document and set origin and page size first.
    ''' </summary>
    Public Sub New(ByVal FanData As Class_MZProduct.ProductAllData, ByVal AirFlowFile As String, ByVal PowerFile As String, ByVal EffFile As String)
        _m_fandata = FanData
        _m_AirFlowFile = AirFlowFile
        _m_PowerFile = PowerFile
        _m_EffFile = EffFile
        QP = New PDFLIB.PDFLibrary
        ' The standard spec's content area on its A4 pages (595 x 842): 20 in from either side,
        ' below the header that StdSpec_AddCommonContent draws down to 110 and above its footer
        ' line at 800.
        m_StdPageMaxWidth = 560
        m_StdPageContentStart = New Point(20, 120)
        m_StdPageContentEnd = New Point(580, 790)
    End Sub
    ''' <summary>
    ''' Explicit arguments win: a nonzero CharSetIdx or a non-empty FontName is used as given.
    ''' Otherwise "CH" selects the Chinese charset and a Chinese system font, and any other language
    ''' selects Latin1 and a narrow Latin font. Passing str builds a subset with that text's glyphs,
    ''' which is why callers pass the exact string they are about to draw. Returns the library's
    ''' font id.
    ''' </summary>
    Public Function AddSubsettedFont(ByVal str As String, Optional ByVal CharSetIdx As Integer = 0, Optional ByVal FontName As String = "") As Integer
        Dim CharSet As Integer
        Dim vFontName As String
        If CharSetIdx <> 0 Then
            CharSet = CharSetIdx
        Else
            If g_language = "CH" Then
                CharSet = PDFLIB.CharSet.Chinese
            Else
                CharSet = PDFLIB.CharSet.Latin1
            End If
        End If
        If Not FontName = "" Then
            vFontName = FontName
        Else
            If g_language = "CH" Then
                vFontName = "宋体"
            Else
                vFontName = "Arial Narrow"
            End If
        End If
        AddSubsettedFont = QP.AddSubsettedFont(vFontName, CharSet, str)
    End Function

    ''' <summary>
    ''' Estimates wrapped height: the full text width at TextSize divided by the box width, rounded
    ''' up to whole lines, times the library's line height. For example, text 250 wide in a 100-wide
    ''' box gives Ceiling(2.5) = 3 lines. The call leaves the font and text size changed for later
    ''' drawing.
    ''' </summary>
    Public Function GetLineHeight(ByVal Str As String, ByVal width As Double, ByVal TextSize As Double) As Double
        AddSubsettedFont(Str)
        QP.SetTextSize(TextSize)
        Dim w As Double = QP.GetTextWidth(Str)
        ' Forcing a width of 1 makes an empty string count as one line instead of zero.
        If w = 0 Then w = 1
        GetLineHeight = (Math.Ceiling(w / width) * QP.GetTextHeight)
    End Function
    ''' <summary>
    ''' Writes document information entries 0 to 6; the Title argument and the product name are the
    ''' only values that vary per call.
    ''' </summary>
    Private Sub SetPDFInfo(ByVal Title As String)
        QP.SetInformation(0, "1.0")
        QP.SetInformation(1, "NortaVo R&D Technology Center")
        QP.SetInformation(2, Title)
        QP.SetInformation(3, _m_fandata.ProductInfo.BaseInfo.ProductName)
        QP.SetInformation(4, "Specfication")
        QP.SetInformation(5, "NortaVo FanSelector V" & Application.ProductVersion)
        QP.SetInformation(6, "Zhejiang NortaVo Electric & Electronic Co.,Ltd.")
    End Sub

    ''' <summary>
    ''' Prints a tiny right-aligned stamp with the export time to the minute, the application name
    ''' and version, and the DB_ID value read from the DBINFO table. ShrinkToFit scales the text
    ''' down to fit the given box. Text alignment is left at Right afterwards.
    ''' </summary>
    Private Sub AddDBMark(ByVal StartX As Double, ByVal StartY As Double, ByVal width As Double, ByVal height As Double)
        Dim DBSerialNo As StringBuilder
        Dim ErrInfo As StringBuilder
        Dim MarkText As String

        ' Both buffers receive output from EXEC_CMD. DBSerialNo is put into the stamp as returned.
        DBSerialNo = New StringBuilder(4000)
        ErrInfo = New StringBuilder(4000)
        Class_MZProduct.EXEC_CMD(GetData, "select [value] from DBINFO where NAME='DB_ID'", DBSerialNo, ErrInfo)

        MarkText = Format(Now, "yyyy-MM-dd HH:mm") & " Exported from " & My.Application.Info.ProductName & "(V" & My.Application.Info.Version.ToString & ") DB serialNo=" & DBSerialNo.ToString
        AddSubsettedFont(MarkText)
        QP.SetTextSize(5)
        QP.SetTextAlign(TextAlign.Right)
        QP.FitTextBox(StartX, StartY, width, height, MarkText, TextBox.ShrinkToFit)
    End Sub
    '设置表格标题格
    Private Sub SetTitleCell(ByVal Title As String, ByVal FontSize As Integer, ByVal X As Double, ByVal Y As Double, ByVal Width As Double, ByVal Height As Double)
        ' Title cells use a darker grey (0.8) than value cells (0.9). This method sets no
        ' alignment, so the title uses whatever alignment the previous text call left.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(X, Y, Width, Height, 1)
        AddSubsettedFont(Title)
        QP.SetTextSize(FontSize)
        QP.FitTextBox(X, Y, Width, Height, Title, TextBox.ShrinkToFit)
    End Sub
    '设置表格数值格
    Private Sub SetValueCell(ByVal Value As String, ByVal FontSize As Integer, ByVal X As Double, ByVal Y As Double, ByVal Width As Double, ByVal Height As Double)
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(X, Y, Width, Height, 1)
        AddSubsettedFont(Value)
        QP.SetTextSize(FontSize)
        ' Value cells always use alignment code 1, and it stays set for any text drawn afterwards.
        QP.SetTextAlign(1)
        QP.FitTextBox(X, Y, Width, Height, Value, TextBox.ShrinkToFit)
    End Sub
    ''' <summary>
    ''' Same entry indexes as SetPDFInfo, with fixed strings for the single spec;
    ''' CompactSpec_AddContent calls it as its last step.
    ''' </summary>
    Private Sub CompactSpec_SetPDFInfo()
        QP.SetInformation(0, "1.0")
        QP.SetInformation(1, "GARTALIN TechPart")
        QP.SetInformation(2, "Single Technical Specfication")
        QP.SetInformation(3, _m_fandata.ProductInfo.BaseInfo.ProductName)
        QP.SetInformation(4, "Specfication")
        QP.SetInformation(5, "PrilaRen V" & Application.ProductVersion)
        QP.SetInformation(6, "WenLing GARTALIN Machine Electricity Co.,Ltd.")
    End Sub
    ''' <summary>
    ''' Returns the saved file's full path, or "" after showing a message box when saving fails or
    ''' anything throws. Callers must treat "" as failure.
    ''' </summary>
    Public Function CompactSpec_Generate(ByVal AirFlowFile As String, ByVal PowerFile As String, ByVal EffFile As String, ByRef ErrInfo As String, Optional ByVal CustomerType As String = "") As String
        Dim SpecFile As String

        QP.NewDocument()
        '将坐标系定在左上角
        QP.SetOrigin(Origin.TopLeft)
        ' Every coordinate in CompactSpec_AddContent assumes this A4 page with y growing downward
        ' from the top-left corner, so these two settings must precede the content.
        QP.SetPageSize("A4")

        ' Refreshing the chart paths here lets one instance regenerate the spec with new chart
        ' images.
        _m_AirFlowFile = AirFlowFile
        _m_PowerFile = PowerFile
        _m_EffFile = EffFile

        Try
            CompactSpec_AddContent(CustomerType)
            ' For example, StartupPath\SPecPDF\<ProductName>_SingleSpec_EN.pdf. The same product
            ' and language always map to the same file, so an earlier export is replaced.
            SpecFile = Application.StartupPath & "\SPecPDF\" & _m_fandata.ProductInfo.BaseInfo.ProductName & "_SingleSpec_" & g_language & ".pdf"
            ' CreateDirectory does nothing when the folder exists, and File.Delete does not throw
            ' for a missing file. A file locked by another program makes Delete throw, and the
            ' Catch reports it.
            IO.Directory.CreateDirectory(Application.StartupPath & "\SPecPDF\")
            IO.File.Delete(SpecFile)
            ' Only a return value of 1 counts as success; any other value shows localized message
            ' 0400.
            If QP.SaveToFile(SpecFile) <> 1 Then
                MsgBox(Class_LanguageString.LangConv("Class_SPecPDF", "0400", ""))
                Return ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
        Return SpecFile

    End Function
    ''' <summary>
    ''' Lays out one page with fixed coordinates. On A4, w is 595, so the right column starts at x =
    ''' 20 + 180 + 50 = 250. The left column holds the photo and the parameter list. Section rules
    ''' fall at y 60, 395 (right column only), 520 and 800.
    ''' </summary>
    Private Sub CompactSpec_AddContent(Optional ByVal CustomerType As String = "")
        Dim h = QP.PageHeight
        Dim w = QP.PageWidth
        Dim LineHeight As Double = 20
        Dim LangType As Integer
        Dim str As String
        Dim LeftMargin As Integer = 20
        Dim TopMargine As Integer = 20

        Dim ImageXwidth As Double = 180
        Dim imageleftString As Double = 50

        ' Right-column width: 595 - 40 - 180 - 50 = 325 on A4.
        Dim AirFlowXwidth As Double = w - LeftMargin * 2 - ImageXwidth - imageleftString

        '检查语言
        If g_language = "CH" Then
            LangType = 1
        ElseIf g_language = "EN" Then
            LangType = 2
        End If
        ' Alignment code 2 applies to the header text and the first chart caption; it is reset to
        ' 0 before the other captions.
        QP.SetTextAlign(2)
        ' The embedded logo is written to temp\MZlogo.png so the library can load it from a file.
        ' Using disposes the bitmap afterwards. Saving throws if the temp folder does not exist,
        ' and CompactSpec_Generate's Catch shows that error.
        Dim file As String = IO.Path.Combine(Application.StartupPath, "temp", "MZlogo.png")
        Using logo = My.Resources.MZLogo
            logo.Save(file)
        End Using
        QP.AddImageFromFile(file, 6)
        ' Logo box is 80 by 40 at (20, 20); the header text starts at x 100, just right of it.
        QP.FitImage(20, 20, 80, 40, ImageAlign.Mode_Align_Left, ImageAlign.Mode_Align_Left, ImageScale.Mode_Scale_ShrinkOnly)

        ' Builds the heading, for example "AC <type name>,4 <pole word>,φ250mm". The inlet name is
        ' added only for product type 5, and the pole count only for AC motors.
        Dim t As String = _m_fandata.ProductInfo.BaseInfo.Motortype & " " & _m_fandata.ProductInfo.ProductTypeName
        If _m_fandata.ProductInfo.BaseInfo.ProductType = 5 Then
            t = t & "," & _m_fandata.ProductInfo.InletTypeName
        End If
        If _m_fandata.ProductInfo.BaseInfo.Motortype = "AC" Then
            t = t & "," & _m_fandata.ProductInfo.BaseInfo.Pole & " " & Class_LanguageString.LangConv("Class_SPecPDF", "0401", "") & ",φ" & _m_fandata.ProductInfo.BaseInfo.ProductSize & "mm"
        Else
            t = t & ",φ" & _m_fandata.ProductInfo.BaseInfo.ProductSize & "mm"
        End If
        ' Without a customer, row one is the heading and row two the product name. With a
        ' customer, the product name joins the heading and row two shows the customer label. Both
        ' layouts use rows at y 20 and 40 and a rule at 60.
        If CustomerType = "" Then
            AddSubsettedFont(t, PDFLIB.CharSet.Chinese)
            QP.SetTextSize(16)
            QP.FitTextBox(LeftMargin + 80, TopMargine, w - 2 * LeftMargin - 80, LineHeight, t, TextBox.ShrinkToFit)
            t = _m_fandata.ProductInfo.BaseInfo.ProductName
            AddSubsettedFont(t, PDFLIB.CharSet.Chinese)
            QP.SetTextSize(16)
            QP.FitTextBox(LeftMargin + 80, TopMargine + LineHeight, w - 2 * LeftMargin - 80, LineHeight, t, TextBox.ShrinkToFit)
            QP.DrawLine(LeftMargin, TopMargine + LineHeight * 2, w - LeftMargin, TopMargine + LineHeight * 2)
        Else
            t = t & " " & _m_fandata.ProductInfo.BaseInfo.ProductName
            AddSubsettedFont(t, PDFLIB.CharSet.Chinese)
            QP.SetTextSize(16)
            QP.FitTextBox(LeftMargin + 80, TopMargine, w - 2 * LeftMargin - 80, LineHeight, t, TextBox.ShrinkToFit)
            t = Class_LanguageString.LangConv("Class_SPecPDF", "0430", "") & CustomerType
            AddSubsettedFont(t, PDFLIB.CharSet.Chinese)
            QP.SetTextSize(16)
            QP.FitTextBox(LeftMargin + 80, TopMargine + LineHeight, w - 2 * LeftMargin - 80, LineHeight, t, TextBox.ShrinkToFit)
            QP.DrawLine(LeftMargin, TopMargine + LineHeight * 2, w - LeftMargin, TopMargine + LineHeight * 2)
        End If


        ' Body starts at 20 + 40 + 10 = 70.
        TopMargine = TopMargine + LineHeight * 2 + 10


        ' Photo fits a 180-square box at (20, 70); ShrinkOnly keeps small images at their own
        ' size.
        QP.AddImageFromFile(_m_fandata.ProductInfo.Photo, 6)
        QP.FitImage(LeftMargin, TopMargine, ImageXwidth, ImageXwidth, ImageAlign.Mode_Align_Center, ImageAlign.Mode_Align_Center, ImageScale.Mode_Scale_ShrinkOnly)

        QP.SetTextAlign(0)
        QP.AddImageFromFile(_m_AirFlowFile, 0)
        ' Airflow chart box is 325 by 200 at (250, 90), with its caption row at y 70 above it.
        QP.FitImage(LeftMargin + ImageXwidth + imageleftString, TopMargine + LineHeight, AirFlowXwidth, 200, ImageAlign.Mode_Align_Center, ImageAlign.Mode_Align_Center, ImageScale.Mode_Scale_ShrinkOnly)
        str = Class_LanguageString.LangConv("Class_SPecPDF", "0402", "")

        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(12)
        QP.FitTextBox(LeftMargin + ImageXwidth + imageleftString, TopMargine, AirFlowXwidth, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)

        ' Power and efficiency charts share the row below the airflow chart: each is half of 325
        ' (162.5) wide and 100 high, at y 290. Their captions sit at y 275.
        QP.AddImageFromFile(_m_PowerFile, 0)
        QP.FitImage(LeftMargin + ImageXwidth + imageleftString, TopMargine + LineHeight + 200, AirFlowXwidth / 2, 100, ImageAlign.Mode_Align_Center, ImageAlign.Mode_Align_Center, ImageScale.Mode_Scale_ShrinkOnly)
        str = Class_LanguageString.LangConv("Class_SPecPDF", "0403", "")
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(10)
        QP.FitTextBox(LeftMargin + ImageXwidth + imageleftString, TopMargine + LineHeight + 185, AirFlowXwidth / 2, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)

        QP.AddImageFromFile(_m_EffFile, 0)
        QP.FitImage(LeftMargin + ImageXwidth + imageleftString + (AirFlowXwidth / 2), TopMargine + LineHeight + 200, AirFlowXwidth / 2, 100, ImageAlign.Mode_Align_Center, ImageAlign.Mode_Align_Center, ImageScale.Mode_Scale_ShrinkOnly)
        ' The efficiency caption depends on product type; types 8 and 9 choose by RoundNozzle. For
        ' a type not listed, str keeps the power caption text.
        Select Case _m_fandata.ProductInfo.BaseInfo.ProductType
            Case 2, 6
                str = Class_LanguageString.LangConv("Class_SPecPDF", "0432", "")
            Case 4, 5, 7
                str = Class_LanguageString.LangConv("Class_SPecPDF", "0404", "")
            Case 8, 9 '仅对混流风机
                If _m_fandata.ProductInfo.BaseInfo.RoundNozzle = 1 Then
                    str = Class_LanguageString.LangConv("Class_SPecPDF", "0404", "")
                Else
                    str = Class_LanguageString.LangConv("Class_SPecPDF", "0432", "")
                End If
        End Select

        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(10)
        QP.FitTextBox(LeftMargin + ImageXwidth + imageleftString + (AirFlowXwidth / 2), TopMargine + LineHeight + 185, AirFlowXwidth / 2, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)

        ' Rule across the right column at y 70 + 20 + 305 = 395.
        QP.DrawLine(LeftMargin + ImageXwidth + imageleftString, TopMargine + LineHeight + 305, w - LeftMargin, TopMargine + LineHeight + 305)
        ' Wiring appears only when WiringID is nonzero, with a Chinese or English image by
        ' language. The image box spans y 415 to 515 and the caption sits at 396.
        If _m_fandata.ProductInfo.BaseInfo.WiringID <> 0 Then
            If g_language = "CH" Then
                QP.AddImageFromFile(_m_fandata.ProductInfo.Wiring, 6)
            Else
                QP.AddImageFromFile(_m_fandata.ProductInfo.Wiring_EN, 6)
            End If

            QP.FitImage(LeftMargin + ImageXwidth + imageleftString, TopMargine + LineHeight + 325, AirFlowXwidth, 100, ImageAlign.Mode_Align_Center, ImageAlign.Mode_Align_Center, ImageScale.Mode_Scale_ShrinkOnly)
            If _m_fandata.ProductInfo.BaseInfo.Motortype = "AC" Then
                str = Class_LanguageString.LangConv("Class_SPecPDF", "0405", "")
            Else
                str = Class_LanguageString.LangConv("Class_SPecPDF", "0406", "")
            End If
            AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
            QP.SetTextSize(12)
            QP.FitTextBox(LeftMargin + ImageXwidth + imageleftString, TopMargine + LineHeight + 306, AirFlowXwidth, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        End If

        ' Full-width rule at y 70 + 20 + 430 = 520 separates the upper sections from the drawing.
        QP.DrawLine(LeftMargin, TopMargine + LineHeight + 430, w - LeftMargin, TopMargine + LineHeight + 430)

        LineHeight = 20
        QP.AddImageFromFile(_m_fandata.ProductInfo.Drawing, 0)
        ' Drawing box starts at y 540 and is 800 - 70 - 20 - 450 = 260 high, so it ends at the
        ' footer rule; it is 555 wide.
        QP.FitImage(LeftMargin, TopMargine + LineHeight + 450, w - 2 * LeftMargin, 800 - TopMargine - LineHeight - 450, ImageAlign.Mode_Align_Center, ImageAlign.Mode_Align_Center, ImageScale.Mode_Scale_ShrinkOnly)

        str = Class_LanguageString.LangConv("Class_SPecPDF", "0407", "")
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(12)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight + 430, w - 2 * LeftMargin, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)

        ' Footer rule; the parameter list must end above the drawing area, not just above this
        ' line.
        QP.DrawLine(LeftMargin, 800, w - LeftMargin, 800)
        ' Parameter list heading goes below the photo: 70 + 180 + 10 = 260, in a 230-wide box.
        TopMargine = TopMargine + ImageXwidth + 10

        str = Class_LanguageString.LangConv("Class_SPecPDF", "0408", "")
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(12)
        QP.FitTextBox(LeftMargin, TopMargine, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)


        ' List rows start at y 280 and are 10 high. Index counts rows used, so optional rows shift
        ' later ones up. At most 19 rows fit, ending at 470, above the rule at 520.
        TopMargine = TopMargine + LineHeight
        LineHeight = 10
        Dim index As Integer = 0

        ' Every row repeats the same steps: build "☞" + localized label + value, add its font
        ' subset, set 8 pt, draw, then advance index. New rows should keep that order.
        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0409", "") & _m_fandata.ProductInfo.BaseInfo.Motortype
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0410", "") & _m_fandata.ProductInfo.PhaseName
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1
        ' DC motors skip the frequency row.
        If _m_fandata.ProductInfo.BaseInfo.Motortype <> "DC" Then
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0411", "") & _m_fandata.ProductInfo.BaseInfo.Frequency & " Hz"
            AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
            QP.SetTextSize(8)
            QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
            index = index + 1
        End If
        ' Only the unit suffix differs: VDC for DC motors, VAC otherwise.
        If _m_fandata.ProductInfo.BaseInfo.Motortype = "DC" Then
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0412", "") & _m_fandata.ProductInfo.BaseInfo.Voltage & " VDC"
        Else
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0412", "") & _m_fandata.ProductInfo.BaseInfo.Voltage & " VAC"
        End If

        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0413", "") & _m_fandata.ProductInfo.BaseInfo.Power & " W"
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0414", "") & _m_fandata.ProductInfo.BaseInfo.Current & " A"
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0415", "") & _m_fandata.ProductInfo.BaseInfo.Speed & " r/min"
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        ' The minimum is printed with its own sign and the maximum gets "+". For example, -25 and
        ' 60 give "-25℃~+60℃".
        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0416", "") & _m_fandata.ProductInfo.BaseInfo.AmbTempMin & "℃~+" & _m_fandata.ProductInfo.BaseInfo.AmbTempMax & "℃"
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        ' Types 8 and 9 show the blade count; every other type shows the inlet type.
        If _m_fandata.ProductInfo.BaseInfo.ProductType = 8 Or _m_fandata.ProductInfo.BaseInfo.ProductType = 9 Then
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0417", "") & _m_fandata.ProductInfo.BaseInfo.BladesCount
        Else
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0418", "") & _m_fandata.ProductInfo.InletTypeName
        End If

        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        ' Rotation text comes from a different TypeID2Name category for types 8 and 9
        ' ("Rotation_A") than for the rest ("Rotation_C").
        If _m_fandata.ProductInfo.BaseInfo.ProductType = 8 Or _m_fandata.ProductInfo.BaseInfo.ProductType = 9 Then
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0316", "") & ":" & Class_Function.TypeID2Name(_m_fandata.ProductInfo.BaseInfo.Rotation, "Rotation_A", "") & Class_LanguageString.LangConv("Class_SPecPDF", "0317", "")
        Else
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0318", "") & ":" & Class_Function.TypeID2Name(_m_fandata.ProductInfo.BaseInfo.Rotation, "Rotation_C", "") & Class_LanguageString.LangConv("Class_SPecPDF", "0317", "")
        End If

        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0419", "") & _m_fandata.ProductInfo.BaseInfo.ProtectionLevel
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0420", "") & _m_fandata.ProductInfo.BaseInfo.Insulation
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0421", "") & _m_fandata.ProductInfo.ImpellerMaterialName
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0422", "") & _m_fandata.ProductInfo.BaseInfo.Noise & " dB(A)"
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth + imageleftString, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1

        ' The control row uses a 180 by 20 box so two lines can wrap, and it always takes two
        ' rows. For an AC motor without wiring the text is empty but the space is still taken.
        If _m_fandata.ProductInfo.BaseInfo.Motortype = "AC" Then
            If _m_fandata.ProductInfo.BaseInfo.WiringID <> 0 Then
                str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0423", "")
            Else
                str = ""
            End If
        Else
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0424", "") & Class_Function.TypeID2Name(_m_fandata.ProductInfo.BaseInfo.Controler, "Controler", "") & ",0~10V PWM"
        End If
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth, 2 * LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 2

        ' This row appears only when ErP is exactly "2015".
        If _m_fandata.ProductInfo.BaseInfo.ErP = "2015" Then
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0425", "")
            AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
            QP.SetTextSize(8)
            QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
            index = index + 1
        End If

        ' The capacitor row appears only for AC motors with a nonzero Capacitor value.
        If _m_fandata.ProductInfo.BaseInfo.Motortype = "AC" Then
            If _m_fandata.ProductInfo.BaseInfo.Capacitor <> 0 Then
                str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0427", "") & ":" & _m_fandata.ProductInfo.BaseInfo.Capacitor & " uF"
                AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
                QP.SetTextSize(8)
                QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
                index = index + 1
            End If
        End If

        ' Last row reuses t. For types 8 and 9, t is the SquarePlate or RoundNozzle text plus the
        ' mask type name. For other types, a base text chosen by type 5 with Chassis, by type 7,
        ' or otherwise, is followed by one phrase for each of AirCollector, Bracket and Panel that
        ' equals 1.
        If _m_fandata.ProductInfo.BaseInfo.ProductType = 8 Or _m_fandata.ProductInfo.BaseInfo.ProductType = 9 Then
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0338", "") & ":"
            If _m_fandata.ProductInfo.BaseInfo.SquarePlate = 1 Then
                t = Class_LanguageString.LangConv("Class_SPecPDF", "0339", "")
            Else
                If _m_fandata.ProductInfo.BaseInfo.RoundNozzle = 1 Then
                    t = Class_LanguageString.LangConv("Class_SPecPDF", "0340", "")
                Else
                    t = ""
                End If

            End If

            t = t & " " & _m_fandata.ProductInfo.MaskTypeName
        Else
            str = "☞" & Class_LanguageString.LangConv("Class_SPecPDF", "0341", "") & ":"
            If _m_fandata.ProductInfo.BaseInfo.ProductType = 5 Then
                If _m_fandata.ProductInfo.BaseInfo.Chassis = 1 Then
                    t = Class_LanguageString.LangConv("Class_SPecPDF", "0342", "")
                Else
                    t = Class_LanguageString.LangConv("Class_SPecPDF", "0343", "")
                End If
            Else
                If _m_fandata.ProductInfo.BaseInfo.ProductType = 7 Then
                    t = Class_LanguageString.LangConv("Class_SPecPDF", "0344", "")
                Else
                    t = Class_LanguageString.LangConv("Class_SPecPDF", "0345", "")
                End If
            End If

            If _m_fandata.ProductInfo.BaseInfo.AirCollector = 1 Then
                t = t & " " & Class_LanguageString.LangConv("Class_SPecPDF", "0346", "")
            End If

            If _m_fandata.ProductInfo.BaseInfo.Bracket = 1 Then
                t = t & " " & Class_LanguageString.LangConv("Class_SPecPDF", "0347", "")
            End If

            If _m_fandata.ProductInfo.BaseInfo.Panel = 1 Then
                t = t & " " & Class_LanguageString.LangConv("Class_SPecPDF", "0348", "")
            End If
        End If
        str = str & t
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.FitTextBox(LeftMargin, TopMargine + LineHeight * index, ImageXwidth, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)
        index = index + 1


        '添加底部信息
        TopMargine = 800
        ' Footer text is left-aligned in the left half below the rule at 800, with LineHeight
        ' still 10.
        str = Class_LanguageString.LangConv("Class_SPecPDF", "0426", "")
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.SetTextAlign(PDFLIB.TextAlign.Left)
        QP.FitTextBox(LeftMargin, TopMargine + 10, (w - 2 * LeftMargin) / 2, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)

        str = "http://www.fanmaker.example"
        AddSubsettedFont(str, PDFLIB.CharSet.Chinese)
        QP.SetTextSize(8)
        QP.SetTextAlign(PDFLIB.TextAlign.Right)
        ' Right-aligned in the right half, which runs from x 297.5 to 575, matching the left
        ' margin.
        QP.FitTextBox(w / 2, TopMargine + 10, (w - 2 * LeftMargin) / 2, LineHeight, str, PDFLIB.TextBox.ShrinkToFit)

        ' Database stamp sits near the page's bottom edge in a 560 by 5 box.
        AddDBMark(20, 830, 560, 5)

        ' Document information is written after all content.
        CompactSpec_SetPDFInfo()

    End Sub

End Class
