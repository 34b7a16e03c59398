' Draws the sections of a standard specification into a PDF one block at a time, moving a vertical
' cursor down the page. Each section method takes a start point and checks whether its block fits
' above m_StdPageContentEnd.Y. If it does not, the method calls QP.NewPage and restarts at
' m_StdPageContentStart.Y. It then draws a shaded title bar and its content, and hands the bottom
' Y back through EndPoint so the caller can place the next section there. Shared builders cover
' text blocks, a single picture and two-column label:value tables, while the test-data,
' performance and drawing sections lay out their own content. Multi-line content is split on line
' feeds, and the blocks set text size before drawing text and fill color before drawing boxes.
Imports Microsoft.Office.Interop
Imports System.Drawing
Imports System.Drawing.Drawing2D
Partial Public Class Class_SPecPDF

    '声明一个电力曲线文件名
    '声明一个效率曲线文件名

    Private Sub StdSpec_AddTextMode1(ByVal Title As String, ByVal Content As String, ByVal StartPoint As PointF, ByVal Width As Double, ByVal MaxHeight As Double, ByRef EndPoint As PointF)
        '本函数用来生成标准的文本内容，包括标题行和内容行，标题行不能跨页
        '内容中可以有多行，多行之间用换行\n分隔
        '行宽可以自适应
        '根据内容的不同，每行高度不同
        Dim TitleHeight As Double = 20    '标题行的高度，标题行不能分页，而且标题必须只有一行
        ' Lays out a titled text block of a given width. With a title, it measures the content
        ' line by line through GetLineHeight, caps that height, breaks the page if title, gap and
        ' content do not fit, and draws the whole content into one FitTextBox. With an empty title
        ' it skips measuring and reserves exactly MaxHeight. EndPoint receives the block's right
        ' edge and bottom, which the one-line section wrappers pass straight back to their
        ' callers.
        Dim ContentHeight As Double       '内容的高度
        Dim ContentSize As Double = 14    '内容的文本大小
        Dim TitleSize As Double = 16      '标题文本大小
        Dim BorderSize As Double = 5      '内容和标题之间的距离
        ' Alignment code passed to the content FitTextBox; the untitled branch switches it to 0.
        Dim ContentAlign As Integer = 1   '内容的对齐方式
        Dim ContentArray() As String
        Dim m_LineHeight As Double
        Dim StartY As Double

        '设置各个行的高度
        TitleHeight = 20
        ' These re-assign the declared defaults, so every call starts from size 14, gap 5 and
        ' alignment 1 before the untitled branch may override them.
        ContentSize = 14
        BorderSize = 5
        ContentAlign = 1

        ' An empty title marks a plain block, as the manufacturer and signature wrappers use it.
        ' No bar is drawn, TitleHeight drops to 0, and the content gets exactly MaxHeight at size
        ' 12 whatever its length.
        If Title = "" Then
            ContentSize = 12
            TitleHeight = 0
            ContentHeight = MaxHeight
            ContentAlign = 0
        Else
            ' Content lines are separated by LF only. Each piece is measured through GetLineHeight
            ' at the block width and size 14, and the heights are summed.
            ContentArray = Split(Content, vbLf)
            '先确定内容的确切高度
            ContentHeight = 0
            For i = 0 To ContentArray.Length - 1
                ContentHeight = ContentHeight + GetLineHeight(ContentArray(i), Width, ContentSize)
            Next
            ' The cap keeps content plus 25 units of headroom inside MaxHeight. For example,
            ' MaxHeight 120 and lines totalling 110 give 135 > 120, so ContentHeight becomes 95
            ' and the text is fitted into that smaller box instead of growing the block.
            If ContentHeight + 25 > MaxHeight Then ContentHeight = MaxHeight - 25
        End If

        '确定换行
        StartY = StartPoint.Y
        ' The block is kept whole. Title, gap and content must all fit above
        ' m_StdPageContentEnd.Y, otherwise the entire block moves to the top of the next page.
        If StartY + TitleHeight + BorderSize + ContentHeight > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        '先绘制标题行
        If Title <> "" Then
            ' Subsetting is fed exactly the title string before it is drawn; the content string
            ' gets its own call before its FitTextBox.
            AddSubsettedFont(Title, 0, "")
            QP.SetFillColor(0.7, 0.8, 0.9)
            ' The bar uses StartPoint.X and the block Width, so its length follows whatever width
            ' the caller passes.
            QP.DrawBox(StartPoint.X, StartY, Width, TitleHeight, 1) 'fillstyle参数1(FillStyle_Solid)
            QP.SetTextSize(TitleSize)
            QP.FitTextBox(StartPoint.X, StartY, Width, TitleHeight, Title, 0)
        End If

        '然后绘制内容行
        AddSubsettedFont(Content, 0, "")
        ' Content starts below the bar plus the gap. For untitled blocks TitleHeight is 0, so only
        ' the 5-unit gap is added.
        StartY = StartY + TitleHeight + BorderSize         '从标题行的最后一行之后进行输出
        '将内容中的\n替换为\r\n,确保换行正常
        Content = Content.Replace(vbLf, vbCrLf)
        QP.SetTextSize(ContentSize)
        ' All content lines go into one box of ContentHeight, so the measured or capped height is
        ' all the room the text gets.
        QP.FitTextBox(StartPoint.X, StartY, Width, ContentHeight, Content, ContentAlign)
        ' EndPoint.Y is the bottom of the content box with no trailing gap. For an untitled block
        ' starting at 100 with MaxHeight 120, it is 100 + 5 + 120 = 225.
        EndPoint.X = StartPoint.X + Width       '返回最后一个行的位置
        EndPoint.Y = StartY + ContentHeight

    End Sub

    ''' <summary>
    ''' Writes a full-width titled block where each LF-separated line gets its own FitTextBox. Long
    ''' content can therefore flow across pages line by line instead of moving as one block. Each
    ''' line advances the cursor by its measured height plus an 8-unit gap. Only EndPoint.Y is set;
    ''' EndPoint.X keeps whatever the caller passed in.
    ''' </summary>
    Private Sub StdSpec_AddTextMode2(ByVal Title As String, ByVal Content As String, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '本函数用来生成标准的文本内容，第一行是标题行，后面是内容行
        Dim TitleHeight As Double = 20    '标题行的高度，标题行不能分页，而且标题必须只有一行
        Dim ContentHeight As Double       '内容的高度
        Dim ContentSize As Double = 14    '内容的文本大小
        Dim TitleSize As Double = 16      '标题文本大小
        Dim BorderSize As Double = 8      '边界大小
        Dim ContentArray() As String
        Dim m_LineHeight As Double

        Dim StartY As Double
        Dim j As Integer

        '先确定内容的确切高度
        StartY = StartPoint.Y
        ContentArray = Split(Content, vbLf)
        ' Only the first line is measured here, for the keep-with-next test below; the loop
        ' measures every line again, including this one.
        ContentHeight = GetLineHeight(ContentArray(0), m_StdPageMaxWidth, ContentSize)


        '确定换行
        '注意，需要考虑标题行以及后面跟着的一个内容行的高度
        '另外，标题和内容之间有5个单位的边界，外加后面的边界高度
        If StartY + TitleHeight + 5 + ContentHeight + BorderSize > m_StdPageContentEnd.Y Then
            ' Breaking here keeps the title bar on the same page as at least its first content
            ' line. The 5 in the test matches the title-to-content gap used below.
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        '先绘制标题行
        AddSubsettedFont(Title, 0, "")
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, 1) 'fillstyle参数1(FillStyle_Solid)
        QP.SetTextSize(TitleSize)
        QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, Title, 0)

        '然后分多行进行输出内容
        StartY = StartY + TitleHeight + 5         '从标题行的最后一行之后进行输出
        ' Each line tests its own fit, so the block may break between any two lines, and the title
        ' is not repeated on the new page.
        For j = 0 To ContentArray.Length - 1
            '确定内容的确切高度
            ContentHeight = GetLineHeight(ContentArray(j), m_StdPageMaxWidth, ContentSize)
            '确定换行
            If StartY + ContentHeight + BorderSize > m_StdPageContentEnd.Y Then
                QP.NewPage()
                StartY = m_StdPageContentStart.Y
            End If

            ' Subset each line just before drawing it, since each line is a separate FitTextBox.
            AddSubsettedFont(ContentArray(j), 0, "")

            QP.SetTextSize(ContentSize)
            QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, ContentHeight, ContentArray(j), 0)

            ' Lines of 18 and 36 starting at 200 put the next line at 200 + 18 + 8 = 226, and then
            ' StartY at 226 + 36 + 8 = 270, so EndPoint.Y becomes 269.
            StartY = StartY + ContentHeight + BorderSize         '从上一行之后进行输出
        Next

        ' The last line's 8-unit gap stays in the returned position, less one unit.
        EndPoint.Y = StartY - 1      '返回下一行的起始位置
    End Sub

    ''' <summary>
    ''' Places one picture, scaled into a Width by Height area, with an optional title bar on top.
    ''' The picture keeps its aspect ratio and is shrunk so that title, gap and picture fit inside
    ''' Height. The page-break test uses the full Height, and nothing is returned, so
    ''' StdSpec_AddPhoto repeats the same test to find where the picture ended.
    ''' </summary>
    Private Sub StdSpec_AddPicMode1(ByVal Title As String, ByVal PicName As String, ByVal StartPoint As PointF, ByVal Width As Double, ByVal Height As Double)
        '本函数根据标题和输入的图片位置和大小，插入图片
        '标题行不可分割
        Dim TitleHeight As Double = 20    '标题行的高度，标题行不能分页，而且标题必须只有一行
        Dim PicHeight As Double       '图片的高度
        Dim PicWidth As Double        '添加图片的实际宽度
        Dim TitleSize As Double = 16      '标题文本大小
        Dim BorderSize As Double = 5      '边界大小

        Dim StartY As Double
        Dim j As Integer

        '初始化PicWidth,必须要高度的先确定才行
        PicWidth = Width
        StartY = StartPoint.Y     '目前的开始行的位置

        ' With no title the whole area goes to the picture apart from the 5-unit gap.
        If Title = "" Then        '没有标题行则删除掉相应的行高呗
            TitleHeight = 0
        End If

        '先加入图片，以获得图片大小及宽度
        QP.AddImageFromFile(PicName, 6)
        '按图片的宽高比计算高度

        PicHeight = PicWidth * QP.ImageHeight / QP.ImageWidth
        ' The picture is scaled to Width first; if that is too tall, it is scaled to the leftover
        ' height instead. With Width 200, Height 200 and no title the limit is 195. A 400x300
        ' image gives 150 and is kept, while a 300x600 image gives 400, so PicHeight becomes 195
        ' and PicWidth becomes 97.5.
        If PicHeight > Height - TitleHeight - BorderSize Then
            PicHeight = Height - TitleHeight - BorderSize        '防止PicHeight超出Height
            PicWidth = PicHeight * QP.ImageWidth / QP.ImageHeight
        End If



        '确定换行
        If StartY + Height > m_StdPageContentEnd.Y Then
            ' The test uses the caller's Height, not the scaled picture height, so the whole
            ' reserved area must fit on the page.
            QP.NewPage()
            QP.AddImageFromFile(PicName, 6)   '一定要重新加入图片，不然缩放会出错
            StartY = m_StdPageContentStart.Y
        End If

        If Title <> "" Then
            '先绘制标题行
            QP.SetFillColor(0.7, 0.8, 0.9)
            ' The bar spans m_StdPageMaxWidth from StartPoint.X regardless of the picture Width
            ' passed in.
            QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, 1) 'fillstyle参数1(FillStyle_Solid)
            AddSubsettedFont(Title, 0, "")
            QP.SetTextSize(TitleSize)
            QP.SetTextAlign(0)
            QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, Title, 0) '依然用fittextbox
            StartY = StartY + TitleHeight + BorderSize
        End If

        '然后加入图片
        QP.FitImage(StartPoint.X, StartY, PicWidth, PicHeight, 1, 1, 0)

    End Sub

    ''' <summary>
    ''' Draws the cover from Spec.Cover. The first LF-separated line becomes a size-36 heading in a
    ''' 40-unit box, and every later line gets a fixed 30-unit box at size 16, one unit apart. It
    ''' always starts at m_StdPageContentStart.Y, ignores StartPoint.Y and makes no page-break test.
    ''' For three lines the cursor goes to start+40, start+71 and start+102, and EndPoint.Y ends at
    ''' start+101.
    ''' </summary>
    Private Sub StdSpec_AddCover(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '在PDF中添加封面页
        '将封面作为一个普通的文本格式进行输入
        '封面可能包含第一个标题行，剩下来的所有东西都是普通的文本格式
        Dim TitleHeight As Double = 40    '标题行的高度，标题行不能分页，而且标题必须只有一行
        Dim LineHeight As Double          '行的实际高度
        Dim ContentSize As Double = 16    '内容的文本大小
        Dim TitleSize As Double = 36      '标题文本大小
        Dim BorderSize As Double = 30     '边界大小
        Dim ContentArray() As String

        Dim StartY As Double
        Dim j As Integer

        StartY = m_StdPageContentStart.Y     '目前的开始行的位置
        ContentArray = Split(Spec.Cover, vbLf)

        '先绘制标题行
        AddSubsettedFont(ContentArray(0), 0, "")
        QP.SetTextSize(TitleSize)
        QP.SetTextAlign(1)
        ' The heading uses the content start X and the full width, while the lines below start at
        ' StartPoint.X with width m_StdPageMaxWidth minus StartPoint.X.
        QP.FitTextBox(m_StdPageContentStart.X, StartY, m_StdPageMaxWidth, TitleHeight, ContentArray(0), 0)
        StartY = StartY + TitleHeight            '从标题行的最后一行之后进行输出

        '然后分多行进行输出内容
        For i = 1 To ContentArray.Length - 1
            '确定内容的确切高度
            LineHeight = BorderSize

            AddSubsettedFont(ContentArray(i), 0, "")

            QP.SetTextSize(ContentSize)
            QP.SetTextAlign(0)
            ' Line height is not measured; every cover line gets the same 30-unit box however long
            ' its text is.
            QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth - StartPoint.X, LineHeight, ContentArray(i), 0)

            StartY = StartY + LineHeight + 1             '一行一个行高
        Next

        '返回值为结束位置
        EndPoint.Y = StartY - 1
    End Sub

    ''' <summary>
    ''' Puts Spec.Photo, untitled, into a half-width area 200 units high through
    ''' StdSpec_AddPicMode1, then works out where that area ended.
    ''' </summary>
    Private Sub StdSpec_AddPhoto(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '在PDF中添加产品图片
        '默认大小为ContentWidth的一半，200的高度

        Dim TargetWidth As Double = m_StdPageMaxWidth / 2
        Dim TargetHeight As Double = 200

        '图片，不可分割
        StdSpec_AddPicMode1("", Spec.Photo, StartPoint, TargetWidth, TargetHeight)

        '返回页面的大小
        EndPoint.X = StartPoint.X + TargetWidth
        ' Repeats StdSpec_AddPicMode1's break test (start plus Height past the content end) to
        ' know whether the picture moved to the next page. EndPoint.Y is the bottom of the full
        ' 200-unit area, not of the scaled picture, and EndPoint.X is the right edge of the
        ' half-width area.
        If StartPoint.Y + TargetHeight > m_StdPageContentEnd.Y Then
            EndPoint.Y = m_StdPageContentStart.Y + TargetHeight
        Else
            EndPoint.Y = StartPoint.Y + TargetHeight
        End If
    End Sub

    ''' <summary>
    ''' Untitled half-width text block for Spec.Manufacture; the caller's Height becomes the exact
    ''' reserved height.
    ''' </summary>
    Private Sub StdSpec_AddManufacture(ByVal Spec As StdSpec, ByVal Height As Double, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        StdSpec_AddTextMode1("", Spec.Manufacture, StartPoint, m_StdPageMaxWidth / 2, Height, EndPoint)
    End Sub

    ''' <summary>
    ''' Untitled half-width block for Spec.Signature with a fixed 20-unit height, so all its text is
    ''' fitted into that one strip.
    ''' </summary>
    Private Sub StdSpec_AddSignature(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        StdSpec_AddTextMode1("", Spec.Signature, StartPoint, m_StdPageMaxWidth / 2, 20, EndPoint)
    End Sub

    ''' <summary>
    ''' Titled full-width block with MaxHeight 120, so content measured above 95 units is squeezed
    ''' into 95.
    ''' </summary>
    Private Sub StdSpec_AddIntro(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        StdSpec_AddTextMode1(Spec.Intro_Title, Spec.Intro_Content, StartPoint, m_StdPageMaxWidth, 120, EndPoint)
    End Sub

    ''' <summary>
    ''' Same sizing as the introduction: full width, with content capped at 95 units.
    ''' </summary>
    Private Sub StdSpec_AddRange(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        StdSpec_AddTextMode1(Spec.Range_Title, Spec.Range_Content, StartPoint, m_StdPageMaxWidth, 120, EndPoint)
    End Sub
    ''' <summary>
    ''' Full width with MaxHeight 200, so content beyond 175 units is fitted into 175.
    ''' </summary>
    Private Sub StdSpec_AddEnv(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        StdSpec_AddTextMode1(Spec.Env_Title, Spec.Env_Content, StartPoint, m_StdPageMaxWidth, 200, EndPoint)
    End Sub

    ''' <summary>
    ''' Full width with MaxHeight 300, so content over 275 units is fitted into 275.
    ''' </summary>
    Private Sub StdSpec_AddApproval(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        StdSpec_AddTextMode1(Spec.Approval_Title, Spec.Approval_Content, StartPoint, m_StdPageMaxWidth, 300, EndPoint)
    End Sub

    ''' <summary>
    ''' Draws a titled two-column table from Spec.Tech_Content, one row per LF-separated line, split
    ''' at ':' into a label and a value. The label column takes a fifth, and the value column four
    ''' fifths, of the width left after the 5-unit column gap. Rows are 20 units high and placed 21
    ''' apart, and each row tests its own fit, so the table can break between rows without repeating
    ''' the title.
    ''' </summary>
    Private Sub StdSpec_AddTech(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '添加表格内容，请注意，这里仅适用于一行两列
        Dim TitleHeight As Double = 20   '标题高度
        Dim ContentHeight As Double = 20 '内容行的高度
        Dim TitleSize As Double = 16     '标题的大小，不分页
        Dim ContentSize As Double = 14   '内容文本的大小，可以分页
        Dim RowBorderSize As Double = 5  '行之间的边界大小
        Dim Col1Width As Double          '第一列的宽度
        Dim Col2Width As Double          '第二列的宽度

        Dim i As Integer
        Dim ContentPara() As String
        Dim ContentPageStart As Double
        Dim ContentPageEnd As Double
        Dim TitleStart As Double
        Dim ValueStart As Double
        Dim StartY As Double
        Dim CellText As String

        ContentPageStart = m_StdPageContentStart.X          '小于的部分全部用不到
        ContentPageEnd = m_StdPageContentEnd.X
        TitleStart = StartPoint.X
        StartY = StartPoint.Y
        ValueStart = TitleStart
        CellText = ""

        '计算实际列宽
        Col1Width = (m_StdPageMaxWidth - RowBorderSize) / 5
        ' With m_StdPageMaxWidth 500, (500-5)/5 = 99 and 99*4 = 396, so 99 + 5 + 396 fills the 500
        ' exactly.
        Col2Width = (m_StdPageMaxWidth - RowBorderSize) / 5 * 4

        ' Needs room for the title, the gap and one row (20 + 5 + 20), so the title bar is never
        ' left without a row beneath it.
        If StartY + (TitleHeight * 2) + RowBorderSize > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        'bug:必须确定title行的高度，不能按照内容行的高度进行计算，否则会溢出
        '先添加标题行
        QP.SetTextAlign(0)
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, 1)
        AddSubsettedFont(Spec.Tech_Title, 0, "")
        QP.SetTextSize(TitleSize)
        QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, Spec.Tech_Title, 0)
        ' Size 14 is set once for all rows; the loop does not set it again, including after a page
        ' break.
        QP.SetTextSize(ContentSize)

        '添加内容行
        StartY = StartY + TitleHeight + RowBorderSize
        ContentPara = Split(Spec.Tech_Content, vbLf) '分隔符号
        For i = 0 To ContentPara.Length - 1
            ' Row boxes use TitleHeight as their height and ContentHeight as their step; both are
            ' 20, so the 21-unit step leaves a one-unit line between rows.
            If StartY + TitleHeight > m_StdPageContentEnd.Y Then
                '新页面
                QP.NewPage()
                StartY = m_StdPageContentStart.Y
            End If

            QP.SetFillColor(0.8, 0.8, 0.8)
            ' The label cell is the darker grey at the left edge; its text is inset one unit and
            ' narrowed by one unit.
            QP.DrawBox(ValueStart, StartY, Col1Width, TitleHeight, 1)           '双色填充后添加文字
            ' Only the text before the first ':' is the label; a line with no ':' becomes a label
            ' in full.
            CellText = Split(ContentPara(i), ":")(0)
            AddSubsettedFont(CellText, 0, "")                        '必须加，否则不知道字体在何处或者不能正确剪切
            QP.FitTextBox(ValueStart + 1, StartY, Col1Width - 1, TitleHeight, CellText, 0)

            QP.SetFillColor(0.9, 0.9, 0.9)
            ' The value cell starts after the label width plus the 5-unit gap, and its box is
            ' drawn even when the line has no value.
            QP.DrawBox(ValueStart + Col1Width + RowBorderSize, StartY, Col2Width, TitleHeight, 1)

            ' Index 1 is the text between the first and second ':'.
            If Split(ContentPara(i), ":").Length > 1 Then
                CellText = Split(ContentPara(i), ":")(1)
                AddSubsettedFont(CellText, 0, "")                        '必须加，否则不知道字体在何处或者不能正确剪切
                QP.FitTextBox(ValueStart + Col1Width + RowBorderSize + 1, StartY, Col2Width - 1, TitleHeight, CellText, 0)
            End If

            ' Three rows starting at 125 are drawn at 125, 146 and 167, and EndPoint.Y becomes 188
            ' - 1 = 187.
            StartY = StartY + 1                         '行之间间隔一个行分号，而不是5
            StartY = StartY + ContentHeight
        Next
        EndPoint.Y = StartY - 1
    End Sub

    ''' <summary>
    ''' Same table layout as StdSpec_AddTech, filled from Spec.Structure_Title and
    ''' Spec.Structure_Content. Here the label text starts one unit in but keeps the full column
    ''' width, and the value text starts at the cell's left edge.
    ''' </summary>
    Private Sub StdSpec_AddStructure(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '添加表格内容，请注意，这里仅适用于一行两列
        Dim TitleHeight As Double = 20   '标题高度
        Dim ContentHeight As Double = 20 '内容行的高度
        Dim TitleSize As Double = 16     '标题的大小，不分页
        Dim ContentSize As Double = 14   '内容文本的大小，可以分页
        Dim RowBorderSize As Double = 5  '行之间的边界大小
        Dim Col1Width As Double          '第一列的宽度
        Dim Col2Width As Double          '第二列的宽度

        Dim i As Integer
        Dim ContentPara() As String
        Dim ContentPageStart As Double
        Dim ContentPageEnd As Double
        Dim TitleStart As Double
        Dim ValueStart As Double
        Dim StartY As Double
        Dim CellText As String

        ContentPageStart = m_StdPageContentStart.X          '小于的部分全部用不到
        ContentPageEnd = m_StdPageContentEnd.X
        TitleStart = StartPoint.X
        StartY = StartPoint.Y
        ValueStart = TitleStart
        CellText = ""

        '计算实际列宽
        Col1Width = (m_StdPageMaxWidth - RowBorderSize) / 5
        Col2Width = (m_StdPageMaxWidth - RowBorderSize) / 5 * 4

        ' Tested against StartPoint.Y, which equals StartY at this point.
        If StartPoint.Y + (TitleHeight * 2) + RowBorderSize > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        'bug:必须确定title行的高度，不能按照内容行的高度进行计算，否则会溢出
        '先添加标题行
        QP.SetTextAlign(0)
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, 1)
        AddSubsettedFont(Spec.Structure_Title, 0, "")
        QP.SetTextSize(TitleSize)
        QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, Spec.Structure_Title, 0)
        QP.SetTextSize(ContentSize)

        '添加内容行
        StartY = StartY + TitleHeight + RowBorderSize
        ContentPara = Split(Spec.Structure_Content, vbLf) '分隔符号
        For i = 0 To ContentPara.Length - 1
            ' Each row re-checks its own fit, as in StdSpec_AddTech.
            If StartY + TitleHeight > m_StdPageContentEnd.Y Then
                '新页面
                QP.NewPage()
                StartY = m_StdPageContentStart.Y
            End If

            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(ValueStart, StartY, Col1Width, TitleHeight, 1)           '双色填充后添加文字
            CellText = Split(ContentPara(i), ":")(0)
            AddSubsettedFont(CellText, 0, "")                        '必须加，否则不知道字体在何处或者不能正确剪切
            QP.FitTextBox(ValueStart + 1, StartY, Col1Width, TitleHeight, CellText, 0)

            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(ValueStart + Col1Width + RowBorderSize, StartY, Col2Width, TitleHeight, 1)

            If Split(ContentPara(i), ":").Length > 1 Then
                CellText = Split(ContentPara(i), ":")(1)
                AddSubsettedFont(CellText, 0, "")                        '必须加，否则不知道字体在何处或者不能正确剪切
                QP.FitTextBox(ValueStart + Col1Width + RowBorderSize, StartY, Col2Width, TitleHeight, CellText, 0)
            End If

            StartY = StartY + 1                         '行之间间隔一个行分号，而不是5
            StartY = StartY + ContentHeight
        Next
        EndPoint.Y = StartY - 1
    End Sub

    ''' <summary>
    ''' Same two-column table as StdSpec_AddStructure, filled from Spec.TechPara_Title and
    ''' Spec.TechPara_Content.
    ''' </summary>
    Private Sub StdSpec_AddTechPara(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '添加表格内容，请注意，这里仅适用于一行两列
        Dim TitleHeight As Double = 20   '标题高度
        Dim ContentHeight As Double = 20 '内容行的高度
        Dim TitleSize As Double = 16     '标题的大小，不分页
        Dim ContentSize As Double = 14   '内容文本的大小，可以分页
        Dim RowBorderSize As Double = 5  '行之间的边界大小
        Dim Col1Width As Double          '第一列的宽度
        Dim Col2Width As Double          '第二列的宽度

        Dim i As Integer
        Dim ContentPara() As String
        Dim ContentPageStart As Double
        Dim ContentPageEnd As Double
        Dim TitleStart As Double
        Dim ValueStart As Double
        Dim StartY As Double
        Dim CellText As String

        ContentPageStart = m_StdPageContentStart.X          '小于的部分全部用不到
        ContentPageEnd = m_StdPageContentEnd.X
        TitleStart = StartPoint.X
        StartY = StartPoint.Y
        ValueStart = TitleStart
        CellText = ""

        '计算实际列宽
        Col1Width = (m_StdPageMaxWidth - RowBorderSize) / 5
        ' One fifth and four fifths of the width left after the 5-unit column gap.
        Col2Width = (m_StdPageMaxWidth - RowBorderSize) / 5 * 4

        If StartY + (TitleHeight * 2) + RowBorderSize > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        'bug:必须确定title行的高度，不能按照内容行的高度进行计算，否则会溢出
        '先添加标题行
        QP.SetTextAlign(0)
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, 1)
        AddSubsettedFont(Spec.TechPara_Title, 0, "")
        QP.SetTextSize(TitleSize)
        QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, Spec.TechPara_Title, 0)
        QP.SetTextSize(ContentSize)

        '添加内容行
        StartY = StartY + TitleHeight + RowBorderSize
        ContentPara = Split(Spec.TechPara_Content, vbLf) '分隔符号
        For i = 0 To ContentPara.Length - 1
            If StartY + TitleHeight > m_StdPageContentEnd.Y Then
                '新页面
                QP.NewPage()
                StartY = m_StdPageContentStart.Y
            End If

            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(ValueStart, StartY, Col1Width, TitleHeight, 1)           '双色填充后添加文字
            CellText = Split(ContentPara(i), ":")(0)
            AddSubsettedFont(CellText, 0, "")                        '必须加，否则不知道字体在何处或者不能正确剪切
            QP.FitTextBox(ValueStart + 1, StartY, Col1Width, TitleHeight, CellText, 0)

            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(ValueStart + Col1Width + RowBorderSize, StartY, Col2Width, TitleHeight, 1)

            If Split(ContentPara(i), ":").Length > 1 Then
                CellText = Split(ContentPara(i), ":")(1)
                AddSubsettedFont(CellText, 0, "")                        '必须加，否则不知道字体在何处或者不能正确剪切
                QP.FitTextBox(ValueStart + Col1Width + RowBorderSize, StartY, Col2Width, TitleHeight, CellText, 0)
            End If

            StartY = StartY + 1                         '行之间间隔一个行分号，而不是5
            StartY = StartY + ContentHeight
        Next
        EndPoint.Y = StartY - 1
    End Sub

    ''' <summary>
    ''' Two-column table for Spec.DPPara_Title and Spec.DPPara_Content, laid out like
    ''' StdSpec_AddStructure but with a wider label column.
    ''' </summary>
    Private Sub StdSpec_AddDPPara(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '添加表格内容，请注意，这里仅适用于一行两列
        Dim TitleHeight As Double = 20   '标题高度
        Dim ContentHeight As Double = 20 '内容行的高度
        Dim TitleSize As Double = 16     '标题的大小，不分页
        Dim ContentSize As Double = 14   '内容文本的大小，可以分页
        Dim RowBorderSize As Double = 5  '行之间的边界大小
        Dim Col1Width As Double          '第一列的宽度
        Dim Col2Width As Double          '第二列的宽度

        Dim i As Integer
        Dim ContentPara() As String
        Dim ContentPageStart As Double
        Dim ContentPageEnd As Double
        Dim TitleStart As Double
        Dim ValueStart As Double
        Dim StartY As Double
        Dim CellText As String

        ContentPageStart = m_StdPageContentStart.X          '小于的部分全部用不到
        ContentPageEnd = m_StdPageContentEnd.X
        TitleStart = StartPoint.X
        StartY = StartPoint.Y
        ValueStart = TitleStart
        CellText = ""

        '计算实际列宽
        Col1Width = (m_StdPageMaxWidth - RowBorderSize) * 2 / 5
        ' The split is two fifths to three fifths: with width 500, 495*2/5 = 198 and 495*3/5 =
        ' 297.
        Col2Width = (m_StdPageMaxWidth - RowBorderSize) * 3 / 5

        If StartY + (TitleHeight * 2) + RowBorderSize > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        'bug:必须确定title行的高度，不能按照内容行的高度进行计算，否则会溢出
        '先添加标题行
        QP.SetTextAlign(0)
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, 1)
        AddSubsettedFont(Spec.DPPara_Title, 0, "")
        QP.SetTextSize(TitleSize)
        QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, Spec.DPPara_Title, 0)
        QP.SetTextSize(ContentSize)

        '添加内容行
        StartY = StartY + TitleHeight + RowBorderSize
        ContentPara = Split(Spec.DPPara_Content, vbLf) '分隔符号
        For i = 0 To ContentPara.Length - 1
            If StartY + TitleHeight > m_StdPageContentEnd.Y Then
                '新页面
                QP.NewPage()
                StartY = m_StdPageContentStart.Y
            End If

            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(ValueStart, StartY, Col1Width, TitleHeight, 1)           '双色填充后添加文字
            CellText = Split(ContentPara(i), ":")(0)
            AddSubsettedFont(CellText, 0, "")                        '必须加，否则不知道字体在何处或者不能正确剪切
            QP.FitTextBox(ValueStart + 1, StartY, Col1Width, TitleHeight, CellText, 0)

            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(ValueStart + Col1Width + RowBorderSize, StartY, Col2Width, TitleHeight, 1)

            If Split(ContentPara(i), ":").Length > 1 Then
                CellText = Split(ContentPara(i), ":")(1)
                AddSubsettedFont(CellText, 0, "")                        '必须加，否则不知道字体在何处或者不能正确剪切
                QP.FitTextBox(ValueStart + Col1Width + RowBorderSize, StartY, Col2Width, TitleHeight, CellText, 0)
            End If

            StartY = StartY + 1                         '行之间间隔一个行分号，而不是5
            StartY = StartY + ContentHeight
        Next
        EndPoint.Y = StartY - 1
    End Sub

    ''' <summary>
    ''' Draws the performance section: a title bar, then the air-flow picture across two thirds of
    ''' the width on the left. The power-input and efficiency pictures are stacked in the right
    ''' third, each under its own 15-unit caption. The left picture's height comes from its aspect
    ''' ratio, and the two right pictures share that height so the right column ends level with the
    ''' left picture. The whole section is kept on one page.
    ''' </summary>
    Private Sub StdSpec_AddPerformance(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '在PDF中添加性能曲线
        '添加一张风压曲线图、一张电力曲线图和一张效率曲线图
        '电力曲线图和效率曲线图上下排列，放在风压曲线图右侧
        '还有一个行是曲线图的名称和背景色
        Dim TitleHeight As Double = 20    '标题行的高度，标题行不能分页，而且标题必须只有一行
        ' Caption strip height, also used in the page-fit test and to size the right-hand
        ' pictures.
        Dim LineHeight As Double = 15     '行的实际高度
        Dim ContentSize As Double = 14    '内容的文本大小
        Dim TitleSize As Double = 16      '标题文本大小
        Dim BorderSize As Double = 40     '边界大小
        Dim TargetWidth As Double         '图片实际宽度
        Dim TargetHeight As Double        '图片实际高度
        Dim PowerFanPicHeight As Double        '电力图实际高度
        Dim EffFanPicHeight As Double        '效率图实际高度
        Dim EffFanPicWidth As Double        '效率图实际宽度
        Dim PowerFanPicWidth As Double        '电力图实际宽度


        Dim ContentArray() As String

        Dim StartX As Double
        Dim StartY As Double
        Dim j As Integer

        StartX = StartPoint.X
        StartY = StartPoint.Y     '目前的开始行的位置
        TargetWidth = m_StdPageMaxWidth * 2 / 3  '风压图实际宽度
        PowerFanPicWidth = m_StdPageMaxWidth * 1 / 3  '电力图实际宽度
        EffFanPicWidth = m_StdPageMaxWidth * 1 / 3  '效率图实际宽度
        ' Only the air-flow picture's proportions are read; the other two files are added later,
        ' just before each is drawn.
        QP.AddImageFromFile(Spec.Performance_AirFlowPic, 6)    '先加入图片，以获得图片大小，确定页数
        '按图片的宽高比计算高度
        TargetHeight = TargetWidth * (QP.ImageHeight / QP.ImageWidth)

        '确定换行
        If StartY + TitleHeight + 5 + LineHeight + TargetHeight > m_StdPageContentEnd.Y Then
            ' The test covers title, 5-unit gap, caption and the left picture, which is the
            ' tallest column of the section.
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        '先绘制标题行
        QP.SetTextAlign(0)
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartX, StartY, m_StdPageMaxWidth, TitleHeight, 1) 'fillstyle参数1(FillStyle_Solid)
        AddSubsettedFont(Spec.Performance_Title, 0, "")
        QP.SetTextSize(TitleSize)
        QP.FitTextBox(StartX, StartY, m_StdPageMaxWidth, TitleHeight, Spec.Performance_Title, 0)
        StartY = StartY + TitleHeight + 5

        '然后加入曲线
        '先加入风量曲线名称
        LineHeight = 15
        AddSubsettedFont(Spec.Performance_AirFlowPic_Title, 0, "")
        QP.SetTextSize(TitleSize - 4)
        ' This caption color is not reset in this method; StdSpec_AddTestData sets black before
        ' drawing its own title.
        QP.SetTextColor(0.9, 0.3, 0.8)
        QP.FitTextBox(StartX, StartY, TargetWidth, LineHeight, Spec.Performance_AirFlowPic_Title, 0)
        StartY = StartY + LineHeight
        ' Drawn while the air-flow file is still the last one added; the power and efficiency
        ' files are each added just before their own FitImage.
        QP.FitImage(StartX, StartY, TargetWidth, TargetHeight, 0, 0, 0)

        '然后加入电力曲线名称
        StartX = StartX + TargetWidth
        ' Moves back up one caption height so the right column's caption sits level with the left
        ' one.
        StartY = StartY - LineHeight
        AddSubsettedFont(Spec.Performance_PowerInputPic_Title, 0, "")
        QP.SetTextSize(TitleSize - 4)
        QP.SetTextColor(0.9, 0.3, 0.8)
        QP.FitTextBox(StartX, StartY, PowerFanPicWidth, LineHeight, Spec.Performance_PowerInputPic_Title, 0)
        StartY = StartY + LineHeight
        '电力曲线直接添加，不要从对象添加，这样不会出错
        QP.AddImageFromFile(_m_PowerFile, 6)
        ' Two captions plus two pictures must equal one caption plus TargetHeight. With
        ' TargetHeight 300, each picture is (300-15)/2 = 142.5, and the efficiency picture ends
        ' 315 below the caption top, level with the left picture.
        PowerFanPicHeight = (TargetHeight - LineHeight) / 2
        QP.FitImage(StartX, StartY, PowerFanPicWidth, PowerFanPicHeight, 0, 0, 0)

        '然后加入效率曲线名称
        StartY = StartY + PowerFanPicHeight
        AddSubsettedFont(Spec.Performance_EffPic_Title, 0, "")
        QP.SetTextSize(TitleSize - 4)
        QP.SetTextColor(0.9, 0.3, 0.8)
        QP.FitTextBox(StartX, StartY, EffFanPicWidth, LineHeight, Spec.Performance_EffPic_Title, 0)
        StartY = StartY + LineHeight
        QP.AddImageFromFile(_m_EffFile, 6)
        EffFanPicHeight = (TargetHeight - LineHeight) / 2
        QP.FitImage(StartX, StartY, EffFanPicWidth, EffFanPicHeight, 0, 0, 0)

        '返回值为结束位置
        EndPoint.Y = StartY + EffFanPicHeight
    End Sub

    ''' <summary>
    ''' Renders Spec.TestData_Content as a table of tab-separated rows, where the number of cells
    ''' picks the row kind. One cell is a heading, or a 5-unit gap when empty. Four cells are
    ''' label/value pairs with a colored value. Six cells are values when the first contains "mm"
    ''' and titles otherwise. Eleven cells are a header or data row depending on whether the first
    ''' cell is numeric. Column width is recomputed per row from its own cell count.
    ''' </summary>
    Private Sub StdSpec_AddTestData(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '添加表格内容
        Dim TitleHeight As Double = 20   '标题高度
        Dim ContentHeight As Double = 15 '内容行的高度
        Dim TitleSize As Double = 14     '标题的大小，不分页
        Dim ContentSize As Double = 12   '内容文本的大小
        Dim RowBorderSize As Double = 5  '行之间的边界大小
        Dim ColWidth As Double           '列的宽度，自动计算一行之内的列宽

        Dim i As Integer
        Dim ContentPara() As String
        Dim ContentCount As Integer    '有几行
        Dim ContentPageStart As Double
        Dim ContentPageEnd As Double
        Dim TitleStart As Double
        Dim ValueStart As Double
        Dim StartY As Double
        Dim CellText As String
        Dim ContentArray() As String   '用这个数组进行拆分
        Dim ColCount As Integer        '有几列
        Dim ColorCount As Integer = 0  '第几个颜色
        Dim RowCount As Integer        '标题行进行递增
        Dim StartX As Double
        Dim j As Integer
        Dim k As Integer    '一行之内的循环变量
        Dim m As Integer    '结束的行数值

        '初始化控件大小
        ContentPageStart = m_StdPageContentStart.X          '小于的部分全部用不到
        ContentPageEnd = m_StdPageContentEnd.X
        TitleStart = StartPoint.X
        StartY = StartPoint.Y
        ValueStart = TitleStart
        CellText = ""
        RowCount = 0
        StartX = StartPoint.X

        '先添加标题行
        If StartY + TitleHeight > m_StdPageContentEnd.Y Then
            '新页面
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        QP.SetFillColor(0.9, 0.9, 0.9)
        ' The header box is a fixed 500 units wide, while its text box uses m_StdPageMaxWidth.
        QP.DrawBox(StartX, StartY, 500, TitleHeight, 1)        '先添加直接的表头
        AddSubsettedFont(Spec.TestData_Title, 0, "")
        QP.SetTextSize(TitleSize)
        ' Black text applies from here until a four-cell row switches color for one cell.
        QP.SetTextColor(0, 0, 0)
        QP.FitTextBox(StartX, StartY, m_StdPageMaxWidth, TitleHeight, Spec.TestData_Title, 0)   '先添加表头
        ' A 10-unit gap follows the header, larger than the 5-unit gap the other sections use.
        StartY = StartY + TitleHeight + 10

        '添加内容行，这个更加麻烦，因为有些地方是需要前面加空行的
        'Size变小了，不然放不下
        TitleHeight = 15                 '行高度更小
        ' TitleHeight is reused as the 15-unit height of every body row; alignment 1 and size 12
        ' apply to all cells.
        QP.SetTextAlign(1)
        QP.SetTextSize(ContentSize)
        ContentArray = Split(Spec.TestData_Content, vbLf) '分隔符号，获得行数值
        RowCount = ContentArray.Length
        ' j counts four-cell rows and picks a new entry of Class_Function.LineColorSet for each
        ' one.
        j = 0
        For k = 0 To RowCount - 1
            ' Generic test that one row fits; rows that start a group apply a stricter look-ahead
            ' further down.
            If StartY + TitleHeight > m_StdPageContentEnd.Y Then
                '新页面
                QP.NewPage()
                ' Alignment and size are set again after every break in this method so rows on the
                ' new page use the same settings.
                QP.SetTextAlign(1)
                QP.SetTextSize(ContentSize)
                StartY = m_StdPageContentStart.Y
            End If

            ' A row whose cell count is not 1, 4, 6 or 11 matches no Case and is skipped without
            ' moving the cursor.
            ContentPara = Split(ContentArray(k), vbTab) '按实际的列宽进行分割
            ' Cells sit side by side one unit apart. With width 500 and 4 cells, (500-4-1)/4 =
            ' 123.75, at offsets 0, 124.75, 249.5 and 374.25; with 11 cells, (500-12)/11 ≈ 44.36.
            ColWidth = (m_StdPageMaxWidth - ContentPara.Length - 1) / (ContentPara.Length)

            '根据分割值的数量进行分类处理
            Select Case ContentPara.Length
                ' A single cell is a heading spanning the row, since ColWidth is then the width
                ' minus 2. Before drawing it, the row needs room for itself and three more rows,
                ' (15+1)*4 = 64 units, so the heading is not stranded at the page bottom.
                Case 1  '第一列标题行：全白色整行
                    ' An empty line draws nothing and only adds a 5-unit gap, with no page-break
                    ' test.
                    If ContentPara(0) = "" Then
                        '空行，不进行任何处理
                        StartY = StartY + 5
                        Continue For
                    End If

                    '到底什么时候插入这种行呢？应该是当剩余页数已经不够放该行含剩下的行的时候
                    If StartY + (TitleHeight + 1) * 4 > m_StdPageContentEnd.Y Then      '需要添加标题行以及该行之后的三行
                        '新页面
                        QP.NewPage()
                        QP.SetTextAlign(1)
                        QP.SetTextSize(ContentSize)
                        StartY = m_StdPageContentStart.Y
                    End If

                    SetTitleCell(ContentPara(0), ContentSize, StartX, StartY, ColWidth, TitleHeight)                          '好了，你不需要这么麻烦的改变背景颜色
                    StartY = StartY + TitleHeight + 1
                ' Four-cell rows get 10 extra units above them and the same 64-unit look-ahead.
                ' Cells 1 and 3 are titles; cells 2 and 4 are values.
                Case 4  '第二列标题行：有颜色的标题行，最后一个单元格不是
                    StartY = StartY + 10

                    If StartY + (TitleHeight + 1) * 4 > m_StdPageContentEnd.Y Then      '需要添加标题行以及该行之后的三行
                        '新页面
                        QP.NewPage()
                        QP.SetTextAlign(1)
                        QP.SetTextSize(ContentSize)
                        StartY = m_StdPageContentStart.Y
                    End If

                    SetTitleCell(ContentPara(0), ContentSize, StartX, StartY, ColWidth, TitleHeight)
                    ' The first value cell takes color number j, each byte component divided by
                    ' 255; black is restored before the next cell.
                    QP.SetTextColor(Class_Function.LineColorSet(j).R / 255, Class_Function.LineColorSet(j).G / 255, Class_Function.LineColorSet(j).B / 255)
                    SetValueCell(ContentPara(1), ContentSize, StartX + ColWidth + 1, StartY, ColWidth, TitleHeight)

                    QP.SetTextColor(0, 0, 0)
                    SetTitleCell(ContentPara(2), ContentSize, StartX + 2 * (ColWidth + 1), StartY, ColWidth, TitleHeight)
                    SetValueCell(ContentPara(3), ContentSize, StartX + 3 * (ColWidth + 1), StartY, ColWidth, TitleHeight)
                    StartY = StartY + 1        '行之间间隔一个行分号，而不是5
                    StartY = StartY + TitleHeight
                    ' j advances only on four-cell rows, so the n-th such row uses
                    ' LineColorSet(n-1).
                    j = j + 1             '标题行应当递增
                Case 6
                    For i = 0 To ContentPara.Length - 1
                        ' The "mm" test looks at the first cell only, so the whole row is drawn as
                        ' values or the whole row as titles. Six-cell rows get no look-ahead
                        ' beyond the generic test.
                        If InStr(ContentPara(0), "mm") > 0 Then
                            '连标题都不用管
                            SetValueCell(ContentPara(i), ContentSize, StartX + i * (ColWidth + 1), StartY, ColWidth, TitleHeight)
                        Else
                            SetTitleCell(ContentPara(i), ContentSize, StartX + i * (ColWidth + 1), StartY, ColWidth, TitleHeight)
                        End If
                    Next
                    StartY = StartY + 1                          '行之间间隔一个行分号，而不是5
                    StartY = StartY + TitleHeight
                Case 11  '数据
                    For i = 0 To ContentPara.Length - 1

                        ' A non-numeric first cell marks a header row, which needs room for itself
                        ' plus one data row (15*2 + 1 = 31 units). StartY does not change inside
                        ' the row, so a break taken at the first cell moves the whole row.
                        If Not IsNumeric(ContentPara(0)) Then
                            '不是数字，第一行则发生如下
                            If StartY + TitleHeight * 2 + 1 > m_StdPageContentEnd.Y Then
                                '新页面
                                QP.NewPage()
                                QP.SetTextAlign(1)
                                QP.SetTextSize(ContentSize)
                                StartY = m_StdPageContentStart.Y
                            End If
                            SetTitleCell(ContentPara(i), ContentSize, StartX + i * (ColWidth + 1), StartY, ColWidth, TitleHeight)
                        Else
                            SetValueCell(ContentPara(i), ContentSize, StartX + i * (ColWidth + 1), StartY, ColWidth, TitleHeight)
                        End If
                    Next
                    ' Drawn rows advance by row height plus 1; four-cell rows have also added
                    ' their 10-unit gap above.
                    StartY = StartY + 1                          '行之间间隔一个行分号，而不是5
                    StartY = StartY + TitleHeight
            End Select
        Next
        ' One unit above the next row position, which is the bottom of the last row.
        EndPoint.Y = StartY - 1
    End Sub

    ''' <summary>
    ''' Draws the outline drawing from Spec.Drawing_Pic under a full-width title bar. Its height
    ''' comes from the picture's aspect ratio, capped at 300, and is held in an Integer, so a
    ''' fractional result is rounded to a whole number. Title, 5-unit gap and picture are kept
    ''' together on one page. EndPoint.Y is the bottom of the reserved picture area.
    ''' </summary>
    Private Sub StdSpec_AddDrawing(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '添加风机外形图
        Dim TitleHeight As Double = 20
        Dim TitleSize As Double = 16   '标题文本大小
        Dim PicHeight As Integer       '图片的高度
        Dim PageHeight As Integer      '页面高度，两个页面可以超过300
        Dim PicWidth As Double         '添加图片的实际宽度

        Dim StartY As Double

        PicWidth = m_StdPageMaxWidth
        StartY = StartPoint.Y     '目前的开始行的位置
        QP.AddImageFromFile(Spec.Drawing_Pic, 6)    '先加入图片，以获得页面高度
        '计算图片的实际页面高度
        PageHeight = PicWidth * QP.ImageHeight / QP.ImageWidth
        ' Width 500 and a 1000x800 picture give 400, which is cut to 300; that 300 is the box
        ' height passed to FitImage.
        If PageHeight > 300 Then PageHeight = 300                '最大高度为300个单元
        '确定换行
        If StartY + PageHeight + TitleHeight + 5 > m_StdPageContentEnd.Y Then
            ' The break covers the picture, the title bar and the gap together.
            QP.NewPage()
            QP.AddImageFromFile(Spec.Drawing_Pic, 6)    '再次加入图片
            StartY = m_StdPageContentStart.Y
        End If

        '先绘制标题行
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, 1) 'fillstyle参数1(FillStyle_Solid)
        AddSubsettedFont(Spec.Drawing_Title, 0, "")
        QP.SetTextSize(TitleSize)
        QP.SetTextAlign(0)
        QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, Spec.Drawing_Title, 0)
        StartY = StartY + TitleHeight + 5

        '插入图片
        QP.FitImage(StartPoint.X, StartY, PicWidth, PageHeight, 1, 1, 0)

        EndPoint.Y = StartY + PageHeight
    End Sub

    ''' <summary>
    ''' Same title-plus-picture layout as StdSpec_AddDrawing, for Spec.Connection_Pic, with the
    ''' picture height capped at 200.
    ''' </summary>
    Private Sub StdSpec_AddConnection(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '添加风机连接图
        Dim TitleHeight As Double = 20
        Dim TitleSize As Double = 16   '标题文本大小
        Dim PicHeight As Integer       '图片的高度
        Dim PageHeight As Integer      '页面高度
        Dim PicWidth As Double         '添加图片的实际宽度

        Dim StartY As Double

        PicWidth = m_StdPageMaxWidth
        StartY = StartPoint.Y     '目前的开始行的位置
        QP.AddImageFromFile(Spec.Connection_Pic, 6)    '先加入图片，以获得页面高度
        '计算图片的实际页面高度
        PageHeight = PicWidth * QP.ImageHeight / QP.ImageWidth
        ' A 1000x800 picture at width 500 gives 400, which is cut to 200.
        If PageHeight > 200 Then PageHeight = 200                '最大高度为200个单元
        '确定换行
        If StartY + PageHeight + TitleHeight + 5 > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        '先绘制标题行
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, 1) 'fillstyle参数1(FillStyle_Solid)
        AddSubsettedFont(Spec.Connection_Title, 0, "")
        QP.SetTextSize(TitleSize)
        QP.SetTextAlign(0)
        QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, Spec.Connection_Title, 0)
        StartY = StartY + TitleHeight + 5

        '插入图片
        QP.FitImage(StartPoint.X, StartY, PicWidth, PageHeight, 1, 1, 0)

        EndPoint.Y = StartY + PageHeight
    End Sub
    ''' <summary>
    ''' Same layout as StdSpec_AddDrawing, for Spec.Schema_Pic, with the same 300-unit cap.
    ''' </summary>
    Private Sub StdSpec_AddSchema(ByVal Spec As StdSpec, ByVal StartPoint As PointF, ByRef EndPoint As PointF)
        '添加风机接线图
        Dim TitleHeight As Double = 20
        Dim TitleSize As Double = 16   '标题文本大小
        Dim PicHeight As Integer       '图片的高度
        Dim PageHeight As Integer      '页面高度，两个页面可以超过300
        Dim PicWidth As Double         '添加图片的实际宽度

        Dim StartY As Double

        PicWidth = m_StdPageMaxWidth
        StartY = StartPoint.Y     '目前的开始行的位置
        QP.AddImageFromFile(Spec.Schema_Pic, 6)    '先加入图片，以获得页面高度
        '计算图片的实际页面高度
        PageHeight = PicWidth * QP.ImageHeight / QP.ImageWidth
        If PageHeight > 300 Then PageHeight = 300                '最大高度为300个单元
        '确定换行
        If StartY + PageHeight + TitleHeight + 5 > m_StdPageContentEnd.Y Then
            QP.NewPage()
            StartY = m_StdPageContentStart.Y
        End If

        '先绘制标题行
        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, 1) 'fillstyle参数1(FillStyle_Solid)
        AddSubsettedFont(Spec.Schema_Title, 0, "")
        QP.SetTextSize(TitleSize)
        QP.SetTextAlign(0)
        QP.FitTextBox(StartPoint.X, StartY, m_StdPageMaxWidth, TitleHeight, Spec.Schema_Title, 0)
        StartY = StartY + TitleHeight + 5

        '插入图片
        QP.FitImage(StartPoint.X, StartY, PicWidth, PageHeight, 1, 1, 0)

        ' Bottom of the reserved picture area with no trailing gap, where the next section starts.
        EndPoint.Y = StartY + PageHeight
    End Sub
End Class
