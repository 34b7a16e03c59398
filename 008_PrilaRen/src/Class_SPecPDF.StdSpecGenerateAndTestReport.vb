' Builds two kinds of PDF through the QP document object: a product specification made of optional
' sections, and a test report with three curve images and a data table. Each section method takes
' a start point and writes the Y where it finished into its ByRef EndPoint. StdSpec_GeneratePDF
' chains the sections, usually 20 points apart, and a section starts a new page when it would run
' past m_StdPageContentEnd. Headers, footers and "n/total" page numbers are drawn last, by
' revisiting every page once the page count is final. QP keeps the current page, fill colour, text
' size, colour and alignment between calls, so each block sets what it needs before drawing.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO.File
Imports System.IO
Imports System.Windows.Forms
Imports System.Management
Imports PrilaRen.Class_MZProduct
Imports MZUnitTransform.UnitTransform
Imports MZTools.MZTools

Partial Public Class Class_SPecPDF


    ''' <summary>
    ''' Draws a shaded title bar, then a two-column table with one row per vbLf-separated line of
    ''' Interface_Content. The left cell gets the text before the first tab and the right cell the
    ''' text after it; any further tab fields are not drawn. Only EndPoint.Y is written, and X keeps
    ''' the caller's value.
    ''' </summary>
    Private Sub StdSpec_AddInterface(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        Dim StartX, StartY As Single

        StartX = StartPoint.X
        StartY = StartPoint.Y
        Dim CellText As String = ""

        ' The table is split 1:4 after a 5-point gap between the columns. For a 560-point page
        ' width, left = 111 and right = 444, and 111 + 5 + 444 = 560.
        Dim aryLeftWidth As Double = (m_StdPageMaxWidth - 5) / 5
        Dim aryRightWidth As Double = (m_StdPageMaxWidth - 5) / 5 * 4
        Dim rowHight As Double = 20

        ' Requires room for the title and about two rows before starting, so the title is not left
        ' alone at the bottom of a page.
        If StartY + rowHight * 3 + 7 > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        QP.SetTextAlign(0)
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartX, StartY, m_StdPageMaxWidth, rowHight, 1)
        AddSubsettedFont(Spec.Interface_Title, 0, "")
        QP.SetTextSize(16)
        QP.FitTextBox(StartX, StartY, m_StdPageMaxWidth, rowHight, Spec.Interface_Title, 0)
        ' Size 14 stays in effect for every row drawn below.
        QP.SetTextSize(14)
        StartY = StartY + rowHight + 5

        ' An empty Interface_Content still splits into one empty element, so one empty header row
        ' is drawn.
        Dim contentAry() As String = Split(Spec.Interface_Content, vbLf)
        Dim i As Integer
        For i = 0 To contentAry.Length - 1
            ' Each row checks again, so long tables continue on new pages at
            ' m_StdPageContentStart.Y.
            If StartY + rowHight + 1 > m_StdPageContentEnd.Y Then
                QP.NewPage()
                StartY = m_StdPageContentStart.Y
            End If
            ' The first line is shaded darker so it reads as the column header.
            If i = 0 Then
                QP.SetFillColor(0.8, 0.8, 0.8)
            Else
                QP.SetFillColor(0.9, 0.9, 0.9)
            End If

            CellText = Split(contentAry(i), vbTab)(0)
            AddSubsettedFont(CellText, 0, "")
            QP.DrawBox(StartX, StartY, aryLeftWidth, rowHight, 1)
            QP.FitTextBox(StartX + 1, StartY, aryLeftWidth, rowHight, CellText, 0)
            QP.DrawBox(StartX + aryLeftWidth + 5, StartY, aryRightWidth, rowHight, 1)
            ' A line without a tab still gets an empty right-hand box.
            If Split(contentAry(i), vbTab).Length > 1 Then
                CellText = Split(contentAry(i), vbTab)(1)
                AddSubsettedFont(CellText, 0, "")
                QP.FitTextBox(StartX + aryLeftWidth + 5, StartY, aryRightWidth, rowHight, CellText, 0)
            End If


            StartY = StartY + rowHight + 1
        Next

        ' Removes the 1-point row gap added after the last row, so EndPoint is that row's bottom
        ' edge.
        EndPoint.Y = StartY - 1
    End Sub

    ''' <summary>
    ''' Draws a title bar and the nameplate image at full content width, with the height taken from
    ''' the image's aspect ratio.
    ''' </summary>
    Private Sub StdSpec_AddNamePlate(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        Dim StartY As Double
        Dim rowHight As Integer = 20
        Dim PicHight As Integer
        Dim PicWidth As Double

        PicWidth = m_StdPageMaxWidth

        ' The image is loaded before the page-break check, because its aspect ratio decides how
        ' much height the section needs.
        QP.AddImageFromFile(Spec.NamePlate_Pic, 6)
        ' For example, an 800x400 image at a width of 560 gives 280, which the next line caps at
        ' 200. Assigning to the Integer rounds any fraction.
        PicHight = PicWidth * QP.ImageHeight / QP.ImageWidth()
        If PicHight > 200 Then PicHight = 200

        StartY = StartPoint.Y
        If StartY + PicHight + rowHight + 5 > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, rowHight, 1)
        AddSubsettedFont(Spec.NamePlate_Title, 0, "")
        QP.SetTextSize(16)
        QP.SetTextAlign(0)
        QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, rowHight, Spec.NamePlate_Title, 0)

        StartY = StartY + (rowHight + 5)
        QP.FitImage(StartPoint.X, StartY, PicWidth, PicHight, 1, 1, 0)

        ' EndPoint.Y is the bottom of the image.
        EndPoint.Y = StartY + PicHight
    End Sub

    ''' <summary>
    ''' Both text sections delegate to StdSpec_AddTextMode2 with their own title and content pair.
    ''' </summary>
    Private Sub StdSpec_AddNotice(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        StdSpec_AddTextMode2(Spec.Notice_Title, Spec.Notice_Content, StartPoint, EndPoint)
    End Sub

    Private Sub StdSpec_AddLife(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        StdSpec_AddTextMode2(Spec.Life_Title, Spec.Life_Content, StartPoint, EndPoint)
    End Sub

    ''' <summary>
    ''' Draws the change-record title, a header row from four tab-separated fields, then empty ruled
    ''' rows for entries to be filled in by hand.
    ''' </summary>
    Private Sub StdSpec_AddChangeRecord(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        Dim StartX, StartY As Double
        Dim RowHight As Integer = 20
        Dim PointX1, PointX2, PointX3, PointX4 As Double
        StartX = StartPoint.X
        StartY = StartPoint.Y

        ' Columns take 1, 6, 1 and 2 tenths of the width less 3. With 560 that is about 55.7,
        ' 334.2, 55.7 and 111.4.
        PointX1 = (m_StdPageMaxWidth - 3) / 10 * 1
        PointX2 = (m_StdPageMaxWidth - 3) / 10 * 6
        PointX3 = (m_StdPageMaxWidth - 3) / 10 * 1
        PointX4 = (m_StdPageMaxWidth - 3) / 10 * 2

        Dim TableTitleHight As Double = 25
        ' Counts blank 25-point rows that fit between the table start and 200 points above the
        ' content end. For example, an end of 780 and a start of 80 give (780 - 200 - 135) / 25 =
        ' 17.8, so 17 rows. A negative result draws no rows.
        Dim RowNum As Integer = Int((m_StdPageContentEnd.Y - 200 - (StartPoint.Y + 2 * TableTitleHight + 5)) / TableTitleHight)


        If StartY + TableTitleHight * 3 + 5 > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        QP.SetTextAlign(0)
        AddSubsettedFont(Spec.ChangeRecord_Title, 0, "")
        QP.SetTextSize(16)
        QP.FitTextBox(StartPoint.X, StartPoint.Y, m_StdPageMaxWidth, TableTitleHight, Spec.ChangeRecord_Title, 0)
        QP.SetTextSize(14)
        StartY = StartY + TableTitleHight + 5
        Dim contentAry() As String = Split(Spec.ChangeRecord_Content, vbTab)
        ' Anything other than exactly four fields stops after the title. EndPoint is then left
        ' untouched and keeps the caller's previous value.
        If contentAry.Length <> 4 Then
            Exit Sub
        End If
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.SetTextSize(14)
        QP.SetTextAlign(1)
        AddSubsettedFont(contentAry(0), 0, "")
        QP.DrawBox(StartX, StartY, PointX1, TableTitleHight, 0)
        QP.FitTextBox(StartX + 1, StartY, PointX1, TableTitleHight, contentAry(0), 0)

        AddSubsettedFont(contentAry(1), 0, "")
        QP.DrawBox(StartX + PointX1, StartY, PointX2, TableTitleHight, 0)
        QP.FitTextBox(StartX + PointX1 + 1, StartY, PointX2, TableTitleHight, contentAry(1), 0)

        AddSubsettedFont(contentAry(2), 0, "")
        QP.DrawBox(StartX + PointX1 + PointX2, StartY, PointX3, TableTitleHight, 0)
        QP.FitTextBox(StartX + PointX1 + PointX2 + 1, StartY, PointX3, TableTitleHight, contentAry(2), 0)

        AddSubsettedFont(contentAry(3), 0, "")
        QP.DrawBox(StartX + PointX1 + PointX2 + PointX3, StartY, PointX4, TableTitleHight, 0)
        QP.FitTextBox(StartX + PointX1 + PointX2 + PointX3 + 1, StartY, PointX4, TableTitleHight, contentAry(3), 0)

        ' Each blank row moves StartY down first, so the header row is not counted in RowNum.
        For i As Integer = 0 To RowNum - 1
            StartY = StartY + TableTitleHight
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(StartX, StartY, PointX1, TableTitleHight, 0)
            QP.DrawBox(StartX + PointX1, StartY, PointX2, TableTitleHight, 0)
            QP.DrawBox(StartX + PointX1 + PointX2, StartY, PointX3, TableTitleHight, 0)
            QP.DrawBox(StartX + PointX1 + PointX2 + PointX3, StartY, PointX4, TableTitleHight, 0)
        Next

        ' EndPoint.Y is the bottom edge of the last blank row.
        EndPoint.Y = StartY + TableTitleHight
    End Sub

    ''' <summary>
    ''' Runs after all body content so it can stamp every existing page with the logo, the title, a
    ''' rule and "n/total". When Cover is on, page 1 gets a short footer with fixed text and the
    ''' page number. Every other page gets model and type boxes, three footer cells, the page number
    ''' and the export mark.
    ''' </summary>
    Private Sub StdSpec_AddCommonContent(ByVal Spec As StdSpec)

        Dim Footer1 As String = ""
        Dim PageCount As Integer
        Dim CurrentPage As Integer
        Dim CurrentPageStr As String
        ' The total is read once. VB also evaluates the For bound only once, so both numbers stay
        ' in step while pages are edited.
        PageCount = QP.PageCount
        For CurrentPage = 1 To QP.PageCount
            QP.SelectPage(CurrentPage)
            QP.AddImageFromFile(Spec.Logo, 0)
            QP.FitImage(20, 20, 100, 50, 0, 0, 0)

            AddSubsettedFont(Spec.Title, 0, "")
            QP.SetTextSize(24)
            QP.SetTextAlign(1)
            QP.FitTextBox(20, 20, 580, 60, Spec.Title, 1)

            QP.DrawLine(20, 60, 580, 60)
            ' For page 3 of 7 this is the localized prefix followed by "3/7".
            CurrentPageStr = LangConv("Class_SPecPDF", "0271", "") & CurrentPage & "/" & PageCount
            If Spec.DSPOption.Cover And CurrentPage = 1 Then
                QP.DrawLine(20, 780, 580, 780)

                Footer1 = LangConv("Class_SPecPDF", "0426", "")
                QP.SetTextAlign(1)
                AddSubsettedFont(Footer1, 0, "")
                QP.SetTextSize(16)
                QP.FitTextBox(20, 785, 580, 20, Footer1, 0)

                AddSubsettedFont(CurrentPageStr, 0, "")
                QP.SetTextSize(8)
                QP.FitTextBox(20, 810, 580, 10, CurrentPageStr, 0)

            Else
                QP.DrawLine(290, 60, 290, 110)
                AddSubsettedFont(Spec.ModelName, 0, "")
                QP.SetTextSize(16)
                QP.SetTextAlign(0)
                QP.FitTextBox(30, 70, 250, 40, Spec.ModelName, 0)

                AddSubsettedFont(Spec.TypeName, 0, "")
                QP.SetTextSize(16)
                QP.FitTextBox(300, 70, 250, 40, Spec.TypeName, 0)

                ' Footers use vbLf as a line separator. It is converted to CRLF for drawing, and
                ' the box height allows 10 points per line, so a two-line footer gets a 20-point
                ' box.
                Footer1 = Spec.Footer1.Replace(vbLf, vbCrLf)
                QP.DrawLine(20, 800, 580, 800)
                QP.SetTextAlign(1)
                AddSubsettedFont(Footer1, 0, "")
                QP.SetTextSize(8)
                QP.FitTextBox(20, 805, 230, 10 * Split(Spec.Footer1, vbLf).Length, Footer1, 0)

                QP.DrawLine(251, 800, 251, 830)
                Footer1 = Spec.Footer2.Replace(vbLf, vbCrLf)
                QP.SetTextAlign(1)
                AddSubsettedFont(Footer1, 0, "")
                QP.SetTextSize(8)
                QP.FitTextBox(250, 805, 125, 10 * Split(Spec.Footer2, vbLf).Length, Footer1, 0)

                QP.DrawLine(376, 800, 376, 830)
                Footer1 = Spec.Footer3.Replace(vbLf, vbCrLf)
                QP.SetTextAlign(1)
                AddSubsettedFont(Footer1, 0, "")
                QP.SetTextSize(8)
                QP.FitTextBox(375, 805, 125, 10 * Split(Spec.Footer3, vbLf).Length, Footer1, 0)

                QP.DrawLine(501, 800, 501, 830)
                QP.SetTextAlign(1)
                AddSubsettedFont(CurrentPageStr, 0, "")
                QP.SetTextSize(8)
                QP.FitTextBox(500, 810, 80, 10, CurrentPageStr, 0)

                '出口申明
                AddSubsettedFont(Spec.ExportMark, 0, "")
                ' The export mark sits in a 5-point strip at the very bottom, below the footer
                ' cells that end at 830.
                QP.SetTextSize(5)
                QP.SetTextAlign(2)
                QP.FitTextBox(20, 835, 560, 5, Spec.ExportMark, 0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the specification in a fixed section order, with each enabled section placed from the
    ''' previous section's end point, then adds common page content and saves. The returned path is
    ''' the target path even when saving failed.
    ''' </summary>
    Public Function StdSpec_GeneratePDF(ByVal SPec As StdSpec) As String
        Dim SavePath As String = ""
        Dim PosionBegin, PositionEnd As PointF
        PosionBegin = m_StdPageContentStart
        PositionEnd = m_StdPageContentStart

        ' Starts a new A4 document. The layout values (header at 20, footer at 800 and below) show
        ' that Y grows downward from the top.
        QP.NewDocument()
        QP.SetOrigin(1)
        QP.SetPageSize("A4")

        If SPec.DSPOption.Cover = True Then
            PosionBegin = m_StdPageContentStart
            ' The cover block is shifted a quarter of the content width to the right.
            PosionBegin.X = m_StdPageContentStart.X + m_StdPageMaxWidth / 4
            StdSpec_AddCover(SPec, PosionBegin, PositionEnd)
            ' The cover and the change record each take a whole page. PositionEnd is reset
            ' afterwards so the next section starts at the top of the new page.
            QP.NewPage()
            PositionEnd = m_StdPageContentStart
        End If

        If SPec.DSPOption.ChangeRecord = True Then
            PosionBegin = m_StdPageContentStart
            StdSpec_AddChangeRecord(SPec, PosionBegin, PositionEnd)
            QP.NewPage()
            PositionEnd = m_StdPageContentStart
        End If

        If SPec.DSPOption.Photo = True Then
            PosionBegin = m_StdPageContentStart
            StdSpec_AddPhoto(SPec, PosionBegin, PositionEnd)
        End If

        '制造单位可以和说明在一行代码，但是代码这样写更易于理解
        If SPec.DSPOption.Manufacture = True Then
            PosionBegin = m_StdPageContentStart
            ' The manufacturer block is placed beside the photo at the X where the photo section
            ' ended. If PositionEnd.X is still the left edge, as it is when Photo is off, the
            ' block starts at half width.
            PosionBegin.X = PositionEnd.X
            If PositionEnd.X = m_StdPageContentStart.X Then
                PosionBegin.X = m_StdPageContentStart.X + m_StdPageMaxWidth / 2
            End If
            Dim ManuFactureWidth As Double
            ' The photo's vertical extent is passed to StdSpec_AddManufacture; for a photo ending
            ' 150 points below the content start this is 150. Without a photo, 180 is used.
            If PositionEnd.Y <> m_StdPageContentStart.Y Then
                ManuFactureWidth = PositionEnd.Y - m_StdPageContentStart.Y
            Else
                ManuFactureWidth = 180
            End If
            StdSpec_AddManufacture(SPec, ManuFactureWidth, PosionBegin, PositionEnd)
            If SPec.DSPOption.Signature = True Then
                ' The signature goes 20 points below the manufacturer block, in the same column.
                PosionBegin.Y = PositionEnd.Y + 20
                StdSpec_AddSignature(SPec, PosionBegin, PositionEnd)
            End If
        End If

        If SPec.DSPOption.Intro = True Then
            ' Intro returns to the left margin and leaves a 30-point gap. The sections after it
            ' reset the whole point and leave 20.
            PosionBegin.X = m_StdPageContentStart.X
            PosionBegin.Y = PositionEnd.Y + 30
            StdSpec_AddIntro(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Range = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddRange(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Env = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddEnv(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Approval = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddApproval(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Tech = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddTech(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Struct = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddStructure(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.TechPara = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddTechPara(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.DPPara = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddDPPara(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Performance = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddPerformance(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.TestData = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddTestData(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Drawing = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddDrawing(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Connection = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddConnection(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Schema = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddSchema(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Interface_ = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddInterface(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.NamePlate = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddNamePlate(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Notice = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddNotice(SPec, PosionBegin, PositionEnd)
        End If

        If SPec.DSPOption.Life = True Then
            PosionBegin = m_StdPageContentStart
            PosionBegin.Y = PositionEnd.Y + 20
            StdSpec_AddLife(SPec, PosionBegin, PositionEnd)
        End If

        ' Must come after every section, because it only decorates pages that already exist and
        ' prints the final page total.
        StdSpec_AddCommonContent(SPec)

        SetPDFInfo("Product specification")

        ' For example, StartupPath\SPecPDF\<ProductName>_Spec_<language>.pdf, so each language
        ' gets its own file.
        SavePath = Windows.Forms.Application.StartupPath & "\SPecPDF\" & Me._m_fandata.ProductInfo.BaseInfo.ProductName & "_Spec_" & MyGlobal.g_language & ".pdf"

        Directory.CreateDirectory(Application.StartupPath & "\SPecPDF\")
        ' File.Delete is silent when the file does not exist, but throws if the file is open
        ' elsewhere. Then the save below fails and shows its message.
        Try
            File.Delete(SavePath)
        Catch ex As IOException
        End Try
        ' The code treats a return value of 1 from SaveToFile as success; any other value shows
        ' the localized error message.
        If (QP.SaveToFile(SavePath) <> 1) Then
            MsgBox(LangConv("Class_SPecPDF", "0261", ""))
        End If

        Return SavePath
    End Function

    ''' <summary>
    ''' Stores the three curve image paths in fields read by TestReport_AddContent, builds the
    ''' report, then saves it next to the spec PDFs. Content must come before TestReport_AddCommon
    ''' so the headers and page total cover every page. Any exception, including a failing
    ''' File.Delete on a locked file, shows its message and returns an empty string.
    ''' </summary>
    Public Function TestReport_Generate(ByVal AirFlowFile As String, ByVal PowerFile As String, ByVal EffFile As String) As String
        Dim pdfpath As String

        QP.NewDocument()
        QP.SetOrigin(1)
        QP.SetPageSize("A4")

        _m_AirFlowFile = AirFlowFile
        _m_PowerFile = PowerFile
        _m_EffFile = EffFile

        Try
            TestReport_AddContent()
            TestReport_AddCommon()

            pdfpath = Windows.Forms.Application.StartupPath & "\SPecPDF\" & Me._m_fandata.ProductInfo.BaseInfo.ProductName & "_TestReport_" & MyGlobal.g_language & ".pdf"

            Directory.CreateDirectory(Application.StartupPath & "\SPecPDF\")
            File.Delete(pdfpath)
            If (QP.SaveToFile(pdfpath) <> 1) Then
                MsgBox(LangConv("Class_SPecPDF", "0400", ""))
            End If
            Return pdfpath

        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Lays out the report from fixed coordinates starting at y = 120: a title bar, the air-flow
    ''' curve large on the left, the power and efficiency curves stacked on the right with captions,
    ''' a test-data heading bar, then the table from TestReport_AddTestData.
    ''' </summary>
    Public Sub TestReport_AddContent()
        Dim RowNum As Integer

        Dim StartX, StartY As Integer
        StartX = 50
        StartY = 120

        Dim content As String
        Dim FirstPic, FirstTable As Integer

        FirstPic = 100
        FirstTable = 395
        RowNum = 20


        '添加风压性能曲线
        QP.SetTextAlign(0)
        content = LangConv("Class_SPecPDF", "0305", "")
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartX, StartY, 500, RowNum, 1)
        AddSubsettedFont(content, 0, "")
        QP.SetTextSize(16)
        QP.FitTextBox(StartX, StartY, 500, RowNum, content, 0)

        QP.AddImageFromFile(_m_AirFlowFile, 6)
        ' The height argument is the loaded image's own height, while the width is fixed at 380.
        QP.FitImage(StartX - 30, StartY + RowNum + 20, 380, QP.ImageHeight, 0, 0, 0)
        content = LangConv("Class_SPecPDF", "0306", "")
        AddSubsettedFont(content, 0, "")
        QP.SetTextSize(12)
        ' This caption colour stays in effect for the following captions until it is reset to
        ' black before the test-data heading.
        QP.SetTextColor(0.9, 0.3, 0.8)
        QP.FitTextBox(StartX, StartY + RowNum + 10, 350, RowNum, content, 0)

        '添加功率曲线
        QP.AddImageFromFile(_m_PowerFile, 6)
        QP.FitImage(StartX + 350, StartY + RowNum + 20, 200, 120, 0, 0, 0)

        content = LangConv("Class_SPecPDF", "0307", "")
        AddSubsettedFont(content, 0, "")
        QP.SetTextSize(12)
        QP.SetTextColor(0.9, 0.3, 0.8)
        QP.FitTextBox(StartX + 350, StartY + RowNum + 10, 200, RowNum, content, 0)

        '添加效率曲线
        QP.AddImageFromFile(_m_EffFile, 6)
        QP.FitImage(StartX + 350, StartY + RowNum + 140, 200, 120, 0, 0, 0)

        ' The efficiency caption depends on the product type. Types 4, 5 and 7 use "0404". Types 8
        ' and 9 use "0404" only when RoundNozzle is 1. Types 2 and 6 use "0432". Any other type
        ' keeps the power-curve caption assigned just above.
        Select Case _m_fandata.ProductInfo.BaseInfo.ProductType
            Case 4, 5, 7
                content = LangConv("Class_SPecPDF", "0404", "")
            Case 8, 9
                If _m_fandata.ProductInfo.BaseInfo.RoundNozzle = 1 Then
                    content = LangConv("Class_SPecPDF", "0404", "")
                Else
                    content = LangConv("Class_SPecPDF", "0432", "")
                End If
            Case 2, 6
                content = LangConv("Class_SPecPDF", "0432", "")
        End Select

        AddSubsettedFont(content, 0, "")
        QP.SetTextSize(12)
        QP.SetTextColor(0.9, 0.3, 0.8)
        QP.FitTextBox(StartX + 350, StartY + RowNum + 130, 200, RowNum, content, 0)

        '添加测试数据
        content = LangConv("Class_SPecPDF", "0309", "")
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(StartX, StartY + RowNum + 260, 500, RowNum, 1)
        AddSubsettedFont(content, 0, "")
        QP.SetTextSize(14)
        QP.SetTextColor(0, 0, 0)
        QP.FitTextBox(StartX, StartY + RowNum + 260, 500, RowNum, content, 0)

        ' The heading bar spans 400 to 420 (120 + 20 + 260), and the table starts 10 below it at
        ' 430.
        StartY = StartY + RowNum * 2 + 260 + 10


        TestReport_AddTestData(StartX, StartY)

    End Sub

    ''' <summary>
    ''' Stamps every page of the test report with the logo, the report title, the product name and
    ''' motor/type boxes, three two-line footer cells from fixed localized strings, and "n/total" in
    ''' the fourth cell.
    ''' </summary>
    Private Sub TestReport_AddCommon()

        '测试报告的页眉，页脚有小小的不同
        Dim CommonContent As String
        Dim Footer1, Footer2, Footer3, Footer4, Footer5, Footer6 As String
        Dim PageCount As Integer

        CommonContent = LangConv("Class_SPecPDF", "0431", "")
        Footer1 = LangConv("Class_SPecPDF", "0263", "")
        Footer2 = LangConv("Class_SPecPDF", "0264", "")
        Footer3 = LangConv("Class_SPecPDF", "0265", "")
        Footer4 = LangConv("Class_SPecPDF", "0266", "")
        Footer5 = LangConv("Class_SPecPDF", "0267", "")
        Footer6 = LangConv("Class_SPecPDF", "0268", "")

        Dim tempStr As String = ""


        PageCount = QP.PageCount
        For i As Integer = 1 To QP.PageCount


            QP.SelectPage(i)

            ' The embedded logo is written to StartupPath\temp on each page so QP can load it from
            ' a file. That folder must already exist, because nothing here creates it.
            tempStr = IO.Path.Combine(Application.StartupPath, "temp", "MZlogo.png")
            My.Resources.MZLogo.Save(tempStr)
            QP.AddImageFromFile(tempStr, 0)

            QP.FitImage(20, 20, 80, 40, 0, 0, 0)

            AddSubsettedFont(CommonContent, 0, "")
            QP.SetTextSize(24)
            QP.SetTextAlign(1)
            QP.FitTextBox(20, 20, 580, 60, CommonContent, 1)



            QP.DrawLine(20, 60, 580, 60)
            QP.DrawLine(290, 60, 290, 110)
            tempStr = LangConv("Class_SPecPDF", "0269", "") & _m_fandata.ProductInfo.BaseInfo.ProductName
            AddSubsettedFont(tempStr, 0, "")
            QP.SetTextSize(16)
            QP.SetTextAlign(0)
            QP.FitTextBox(50, 70, 250, 40, tempStr, 0)

            tempStr = LangConv("Class_SPecPDF", "0270", "") & _m_fandata.ProductInfo.BaseInfo.Motortype & " " & _m_fandata.ProductInfo.ProductTypeName
            ' Product type 5 also adds the inlet type name to the type box.
            If (_m_fandata.ProductInfo.BaseInfo.ProductType = 5) Then
                tempStr = tempStr & " " & _m_fandata.ProductInfo.InletTypeName
            End If
            AddSubsettedFont(tempStr, 0, "")
            QP.SetTextSize(16)
            QP.FitTextBox(300, 70, 250, 40, tempStr, 0)

            QP.DrawLine(20, 800, 580, 800)
            QP.SetTextAlign(1)
            AddSubsettedFont(Footer1, 0, "")
            QP.SetTextSize(8)
            QP.FitTextBox(20, 805, 180, 10, Footer1, 0)
            AddSubsettedFont(Footer2, 0, "")
            QP.SetTextSize(8)
            QP.FitTextBox(20, 815, 180, 10, Footer2, 0)
            QP.DrawLine(200, 800, 200, 830)
            QP.SetTextAlign(1)
            AddSubsettedFont(Footer3, 0, "")
            QP.SetTextSize(8)
            QP.FitTextBox(200, 805, 150, 10, Footer3, 0)
            AddSubsettedFont(Footer4, 0, "")
            QP.SetTextSize(8)
            QP.FitTextBox(200, 815, 150, 10, Footer4, 0)
            QP.DrawLine(350, 800, 350, 830)
            QP.SetTextAlign(1)
            AddSubsettedFont(Footer5, 0, "")
            QP.SetTextSize(8)
            QP.FitTextBox(350, 805, 150, 10, Footer5, 0)
            AddSubsettedFont(Footer6, 0, "")
            QP.SetTextSize(8)
            QP.FitTextBox(350, 815, 150, 10, Footer6, 0)
            QP.DrawLine(500, 800, 500, 830)


            Dim PageStr As String
            ' Same "n/total" form as the specification, placed on the lower line of the last
            ' footer cell.
            PageStr = LangConv("Class_SPecPDF", "0271", "") & i & "/" & PageCount
            QP.SetTextAlign(1)
            AddSubsettedFont(PageStr, 0, "")
            QP.SetTextSize(8)
            QP.FitTextBox(500, 815, 80, 10, PageStr, 0)

        Next
    End Sub
End Class
