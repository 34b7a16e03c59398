' Draws parts of a PDF specification through Me.QP. For the EC packing spec it draws a six-row
' title-block grid and the image panels for the dimensions drawing, air-flow curve, name plate and
' schematic. For the grid spec it stamps a header and footer onto every page and draws two kinds
' of table rows. Position travels between calls: the EC methods move the caller's XPos and YPos
' through ByRef, and each row function returns the Y where the next row starts. Every piece of
' text is first passed to AddSubsettedFont, then sized, and only then fitted into its box.
Option Strict Off
Option Explicit On

Imports PrilaRen.PDFLIB

Partial Public Class Class_SPecPDF
#Region "定义变量"
    '======================================================================
#End Region

#Region "EC包装明细表"
    ''' <summary>
    ''' PackSpecEC添加表头信息
    ''' </summary>
    Private Sub PackSpecEC_AddLegendInfo(ByRef XPos As Double, ByRef YPos As Integer)
        '添加标题信息
        Dim psl_line_h As Integer = 20  '行高
        ' Each of the ten columns gets a tenth of the span from XPos to the right margin at
        ' PageWidth - 19. For example, a page width of 595 with XPos 20 gives 55.6. The value is
        ' kept in a String, so with Option Strict Off every later arithmetic use converts it back
        ' to a number.
        Dim psl_col_w As String = (Me.QP.PageWidth - 19 - XPos) / 10
        Dim price As String
        '计算文本框宽度
        Me.QP.SetTextAlign(1)
        '批准
        Me.QP.SetFillColor(1, 1, 1)
        ' Rows sit at YPos - 20·k for k = 1 to 6, each 20 high, so the block fills the 120 units
        ' that end at YPos. This first column holds the five approval-step labels in rows 1 to 5.
        Me.QP.DrawBox(XPos, YPos - psl_line_h, psl_col_w, psl_line_h, 0)
        price = "批准" + vbCrLf + "Approval"
        ' Every label follows the same order: AddSubsettedFont with the exact text, then the size,
        ' then FitTextBox, so the text is always drawn after its font call.
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h, psl_col_w, psl_line_h, price, 0)
        '标准化
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 2, psl_col_w, psl_line_h, 0)
        price = "标准化" + vbCrLf + "Standardize"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 2, psl_col_w, psl_line_h, price, 0)
        '工艺
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 3, psl_col_w, psl_line_h, 0)
        price = "工艺" + vbCrLf + "Technology"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 3, psl_col_w, psl_line_h, price, 0)
        '校核
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 4, psl_col_w, psl_line_h, 0)
        price = "校核" + vbCrLf + "Check"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 4, psl_col_w, psl_line_h, price, 0)
        '设计
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 5, psl_col_w, psl_line_h, 0)
        price = "设计" + vbCrLf + "Design"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 5, psl_col_w, psl_line_h, price, 0)
        ' Row 6 of the label column is drawn as an empty cell.
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 6, psl_col_w, psl_line_h, 0)
        '空白栏
        XPos = XPos + psl_col_w
        Me.QP.DrawBox(XPos, YPos - psl_line_h, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 2, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 3, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 4, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 5, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 6, psl_col_w, psl_line_h, 0)
        '签名
        XPos = XPos + psl_col_w
        Me.QP.DrawBox(XPos, YPos - psl_line_h, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 2, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 3, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 4, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 5, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 6, psl_col_w, psl_line_h, 0)
        price = "签名" + vbCrLf + "Signature"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 6, psl_col_w, psl_line_h, price, 0)
        '日期
        XPos = XPos + psl_col_w
        Me.QP.DrawBox(XPos, YPos - psl_line_h, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 2, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 3, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 4, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 5, psl_col_w, psl_line_h, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 6, psl_col_w, psl_line_h, 0)
        price = "日期" + vbCrLf + "Date"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 6, psl_col_w, psl_line_h, price, 0)
        '公司logo
        XPos = XPos + psl_col_w
        Dim Strtemp As String
        ' The embedded logo is written to temp\MZlogo.png under the startup folder and loaded back
        ' from that path, so the temp folder must already exist for the save to work.
        Strtemp = IO.Path.Combine(Application.StartupPath, "temp", "MZlogo.png")
        Using logo As System.Drawing.Image = My.Resources.MZLogo
            logo.Save(Strtemp)
        End Using
        Me.QP.AddImageFromFile(Strtemp, 0)
        ' The logo area covers columns 4 and 5 over rows 1 to 3. The image is inset by 1 unit on
        ' the left and shrunk by 1 so it stays inside the border drawn on the next line.
        Me.QP.FitImage(XPos + 1, YPos - psl_line_h * 3, psl_col_w * 2 - 1, psl_line_h * 3 - 1, 1, 1, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 3, psl_col_w * 2, psl_line_h * 3, 0)
        ' Under the logo, column 4 holds the Material label in row 4 and the Name label in a
        ' double-height cell over rows 5 and 6.
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 4, psl_col_w, psl_line_h, 0)
        price = "材料" + vbCrLf + "Material"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 4, psl_col_w, psl_line_h, price, 0)

        Me.QP.DrawBox(XPos, YPos - psl_line_h * 6, psl_col_w, psl_line_h * 2, 0)
        price = "名称" + vbCrLf + "Name"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(12)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 6, psl_col_w, psl_line_h * 2, price, 0)

        ' XPos jumps two columns to column 6, and column 5 is reached below as XPos - psl_col_w.
        XPos = XPos + psl_col_w * 2
        Me.QP.DrawBox(XPos, YPos - psl_line_h, psl_col_w, psl_line_h, 0)
        ' The edition value fills row 1 of column 6, and its label sits in a double-height cell
        ' over rows 2 and 3.
        price = m_Values_PackSpec_EC.ECPackSpecTable.Edition
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h, psl_col_w, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 3, psl_col_w, psl_line_h * 2, 0)
        price = "版本号" + vbCrLf + "Edition"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 3, psl_col_w, psl_line_h * 2, price, 0)

        ' These cells are two columns wide and span columns 5 and 6: an empty one in row 4 and the
        ' Specification label over rows 5 and 6.
        Me.QP.DrawBox(XPos - psl_col_w, YPos - psl_line_h * 4, psl_col_w * 2, psl_line_h, 0)
        Me.QP.DrawBox(XPos - psl_col_w, YPos - psl_line_h * 6, psl_col_w * 2, psl_line_h * 2, 0)
        price = "规格书" + vbCrLf + "Specification"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(12)
        Me.QP.FitTextBox(XPos - psl_col_w, YPos - psl_line_h * 6, psl_col_w * 2, psl_line_h * 2, price, 0)

        ' Column 7 holds the labels whose values appear in column 8.
        XPos = XPos + psl_col_w
        Me.QP.DrawBox(XPos, YPos - psl_line_h, psl_col_w, psl_line_h, 0)
        price = "物料编号" + vbCrLf + "Material No."
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h, psl_col_w, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 2, psl_col_w, psl_line_h, 0)
        price = "图号" + vbCrLf + "Figure No."
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 2, psl_col_w, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 3, psl_col_w, psl_line_h, 0)
        price = "产品型号" + vbCrLf + "Model"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 3, psl_col_w, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 4, psl_col_w, psl_line_h, 0)
        ' The page labels are fixed text meaning "1 page in total" and "page 1"; they do not use
        ' the real page count.
        price = "共1页"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 4, psl_col_w, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 5, psl_col_w, psl_line_h, 0)
        price = "第1页"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 5, psl_col_w, psl_line_h, price, 0)
        '公司名称
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 6, Me.QP.PageWidth - 19 - XPos, psl_line_h, 0)
        price = "示例科技公司" + vbCrLf + "Example Works Inc."
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 6, Me.QP.PageWidth - 19 - XPos, psl_line_h, price, 0)
        '物料编号              
        XPos = XPos + psl_col_w
        Me.QP.DrawBox(XPos, YPos - psl_line_h, Me.QP.PageWidth - 19 - XPos, psl_line_h, 0)
        price = m_Values_PackSpec_EC.ECPackSpecTable.MaterialNo
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h, Me.QP.PageWidth - 19 - XPos, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 2, Me.QP.PageWidth - 19 - XPos, psl_line_h, 0)
        price = m_Values_PackSpec_EC.ECPackSpecTable.FigureNo
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 2, Me.QP.PageWidth - 19 - XPos, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 3, Me.QP.PageWidth - 19 - XPos, psl_line_h, 0)
        price = Me._m_fandata.ProductInfo.BaseInfo.ProductName
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 3, Me.QP.PageWidth - 19 - XPos, psl_line_h, price, 0)
        ' Row 4 of column 8 is split into three cells starting at offsets 0, 2/3 and 4/3 of a
        ' column. The last cell takes what is left, so with a 55.6 width each cell is about 37.07
        ' wide.
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 4, psl_col_w * 2 / 3, psl_line_h, 0)
        price = m_Values_PackSpec_EC.ECPackSpecTable.Weight
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 4, psl_col_w * 2 / 3, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos + psl_col_w * 2 / 3, YPos - psl_line_h * 4, psl_col_w * 2 / 3, psl_line_h, 0)
        price = m_Values_PackSpec_EC.ECPackSpecTable.Number
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos + psl_col_w * 2 / 3, YPos - psl_line_h * 4, psl_col_w * 2 / 3, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos + psl_col_w * 4 / 3, YPos - psl_line_h * 4, Me.QP.PageWidth - 19 - XPos - psl_col_w * 4 / 3, psl_line_h, 0)
        price = m_Values_PackSpec_EC.ECPackSpecTable.Ratio
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos + psl_col_w * 4 / 3, YPos - psl_line_h * 4, Me.QP.PageWidth - 19 - XPos - psl_col_w * 4 / 3, psl_line_h, price, 0)
        ' Row 5 labels (weight, quantity, ratio) sit under the three values drawn in row 4.
        Me.QP.DrawBox(XPos, YPos - psl_line_h * 5, psl_col_w * 2 / 3, psl_line_h, 0)
        price = "重量"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos, YPos - psl_line_h * 5, psl_col_w * 2 / 3, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos + psl_col_w * 2 / 3, YPos - psl_line_h * 5, psl_col_w * 2 / 3, psl_line_h, 0)
        price = "数量"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos + psl_col_w * 2 / 3, YPos - psl_line_h * 5, psl_col_w * 2 / 3, psl_line_h, price, 0)
        Me.QP.DrawBox(XPos + psl_col_w * 4 / 3, YPos - psl_line_h * 5, Me.QP.PageWidth - 19 - XPos - psl_col_w * 4 / 3, psl_line_h, 0)
        price = "比例"
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(8)
        Me.QP.FitTextBox(XPos + psl_col_w * 4 / 3, YPos - psl_line_h * 5, Me.QP.PageWidth - 19 - XPos - psl_col_w * 4 / 3, psl_line_h, price, 0)
        ' YPos moves by the full 120 to the far edge of the block. XPos is left at the start of
        ' column 8, and the caller sees both changes through ByRef.
        YPos = YPos - psl_line_h * 6
    End Sub

    ''' <summary>
    ''' PackSpecEC添加图片信息
    ''' </summary>
    Private Sub PackSpecEC_AddImageInfo(ByRef XPos As Double, ByRef YBottomPos As Integer)
        '风量曲线图信息
        Dim Y_Pos As Integer = 20
        Dim Hight As Double
        Dim Width As Double
        Dim price As String

        '外形尺寸图信息
        Hight = (YBottomPos - 60) / 2 + 30
        ' The panel width runs to PageWidth - 20, one unit short of the legend's right margin of
        ' PageWidth - 19.
        Width = Me.QP.PageWidth - 20 - XPos
        price = ""
        '计算文本框宽度
        Me.QP.SetTextAlign(1)
        ' The dimensions drawing is loaded from the path in ProductInfo.Drawing and placed under a
        ' 20-high caption bar at Y_Pos.
        Me.QP.AddImageFromFile(Me._m_fandata.ProductInfo.Drawing, 0)
        Me.QP.FitImage(XPos, Y_Pos + 20, Width, Hight, 1, 1, 0)
        ' Caption bars use a 0.8 grey fill colour and style argument 1, where the legend grid uses
        ' 0.
        Me.QP.SetFillColor(0.8, 0.8, 0.8)
        Me.QP.DrawBox(XPos, Y_Pos, Width, 20, 1)
        price = "外形尺寸图 Dimensions"
        '进行字体判断
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(12)
        Me.QP.FitTextBox(XPos, Y_Pos, Width, 20, price, 0)

        ' The second band starts below the first caption and image. With YBottomPos 600: Y_Pos =
        ' 20 + 20 + 300 = 340 and Hight = 600 - 340 - 30 = 230, so the images end at 590, 10 units
        ' short of YBottomPos. Y_Pos is an Integer, so a fractional Hight is rounded here.
        Y_Pos = Y_Pos + 20 + Hight
        Hight = YBottomPos - Y_Pos - 30
        ' The air-flow curve file in _m_AirFlowFile fills the left half of the band.
        Me.QP.AddImageFromFile(Me._m_AirFlowFile, 0)
        Me.QP.FitImage(XPos, Y_Pos + 20, Width / 2, Hight, 1, 1, 0)
        Me.QP.SetFillColor(0.8, 0.8, 0.8)
        Me.QP.DrawBox(XPos, Y_Pos, Width / 2, 20, 1)
        price = "风量特性图 Air flow curve"
        '进行字体判断
        Me.AddSubsettedFont(price, 6, "")
        Me.QP.SetTextSize(12)
        Me.QP.FitTextBox(XPos, Y_Pos, Width / 2, 20, price, 0)
        '铭牌和接线原理
        If Me._m_fandata.ProductInfo.BaseInfo.SchematicID = 0 Then
            ' The right half starts 1 unit past the midpoint and is 1 unit narrower, so its right
            ' edge still meets XPos + Width. Because XPos is ByRef, the caller sees it moved to
            ' this column.
            XPos = XPos + Width / 2 + 1
            Me.QP.AddImageFromFile(m_Values_PackSpec_EC.NamePlatePic, 0)
            Me.QP.FitImage(XPos, Y_Pos + 20, Width / 2 - 1, Hight, 1, 1, 0)
            Me.QP.SetFillColor(0.8, 0.8, 0.8)
            Me.QP.DrawBox(XPos, Y_Pos, Width / 2 - 1, 20, 1)
            price = "铭牌图 NamePlate"
            '进行字体判断
            Me.AddSubsettedFont(price, 6, "")
            Me.QP.SetTextSize(12)
            Me.QP.FitTextBox(XPos, Y_Pos, Width / 2 - 1, 20, price, 0)
        Else
            XPos = XPos + Width / 2 + 1
            Me.QP.AddImageFromFile(m_Values_PackSpec_EC.NamePlatePic, 0)
            ' Each picture gets Hight / 2; the schematic starts where the name plate's share ends.
            Me.QP.FitImage(XPos, Y_Pos + 20, Width / 2 - 1, Hight / 2, 1, 1, 0)
            Me.QP.AddImageFromFile(Me._m_fandata.ProductInfo.Schematic, 0)
            Me.QP.FitImage(XPos, Y_Pos + 20 + Hight / 2, Width / 2 - 1, Hight / 2, 1, 1, 0)
            Me.QP.SetFillColor(0.8, 0.8, 0.8)
            Me.QP.DrawBox(XPos, Y_Pos, Width / 2 - 1, 20, 1)
            price = "铭牌和接线原理图 NamePlate and schematic for connections"
            '进行字体判断
            Me.AddSubsettedFont(price, 6, "")
            Me.QP.SetTextSize(12)
            Me.QP.FitTextBox(XPos, Y_Pos, Width / 2 - 1, 20, price, 0)
        End If

    End Sub
#End Region

#Region "GridSpec"
    ''' <summary>
    ''' 添加表头信息(Header)
    ''' </summary>
    Private Sub GridSpec_AddCommonContent(ByVal Spec As FanGridExport)
        Dim PageStr As String
        Dim Str As String = ""
        ' The page total is read once before the loop, so every label shows the same total, such
        ' as "2/5".
        Dim PCount As Integer = Me.QP.PageCount
        ' Header and footer are stamped onto every page that exists when this runs. Pages added
        ' later get none, so this belongs after all content rows are drawn.
        For i As Integer = 1 To Me.QP.PageCount
            Me.QP.SelectPage(i)
            Me.QP.AddImageFromFile(Spec.Logo, 6)
            ' The logo and the title box share the band from Y 20 to 50, and a rule is drawn
            ' across at Y 50.
            Me.QP.FitImage(20, 20, 150, 50, 0, 0, 0)
            Me.AddSubsettedFont(Spec.Title, 0, "")
            Me.QP.SetTextSize(16)
            Me.QP.SetTextAlign(1)
            Me.QP.FitTextBox(20, 20, 580, 50, Spec.Title, 1)
            Me.QP.DrawLine(20, 50, 580, 50)
            ' The page label is the language string for key "0271" followed by "page/total", for
            ' example "3/7" on the third of seven pages.
            PageStr = Class_LanguageString.LangConv("Class_SPecPDF", "0271", "") + CStr(i) + "/" + CStr(PCount)
            ' Only the first page gets the vertical divider at X 290, from Y 50 to 100.
            If i = 1 Then
                Me.QP.DrawLine(290, 50, 290, 100)
            End If

            ' Line feeds become CR LF for the drawn text. The box height is 10 per line, counted
            ' by splitting the raw footer on LF. For example, two LFs give 3 parts and a height of
            ' 30.
            Str = Spec.Footer1.Replace(vbLf, vbCrLf)
            Me.QP.DrawLine(20, 800, 580, 800)
            Me.QP.SetTextAlign(1)
            Me.AddSubsettedFont(Str, 0, "")
            Me.QP.SetTextSize(8)
            Me.QP.FitTextBox(20, 805, 230, 10 * Split(Spec.Footer1, vbLf).Length, Str, 0)

            ' Dividers at X 251, 376 and 501 separate four footer cells, each starting one unit
            ' left of its divider.
            Me.QP.DrawLine(251, 800, 251, 830)
            Str = Spec.Footer2.Replace(vbLf, vbCrLf)
            Me.QP.SetTextAlign(1)
            Me.AddSubsettedFont(Str, 0, "")
            Me.QP.SetTextSize(8)
            Me.QP.FitTextBox(250, 805, 125, 10 * Split(Spec.Footer2, vbLf).Length, Str, 0)

            Me.QP.DrawLine(376, 800, 376, 830)
            Str = Spec.Footer3.Replace(vbLf, vbCrLf)
            Me.QP.SetTextAlign(1)
            Me.AddSubsettedFont(Str, 0, "")
            Me.QP.SetTextSize(8)
            Me.QP.FitTextBox(375, 805, 125, 10 * Split(Spec.Footer3, vbLf).Length, Str, 0)

            Me.QP.DrawLine(501, 800, 501, 830)
            Me.QP.SetTextAlign(1)
            Me.AddSubsettedFont(PageStr, 0, "")
            Me.QP.SetTextSize(8)
            ' The page label fills the last footer cell, from X 500 to 580.
            Me.QP.FitTextBox(500, 810, 80, 10, PageStr, 0)

            ' The export mark is a strip 5 high at Y 835, set at text size 5 with alignment 2,
            ' unlike the alignment 1 used above.
            Me.AddSubsettedFont(Spec.ExportMark, 0, "")
            Me.QP.SetTextSize(5)
            Me.QP.SetTextAlign(2)
            Me.QP.FitTextBox(20, 835, 560, 5, Spec.ExportMark, 0)

        Next
    End Sub

    ''' <summary>
    ''' 添加汇总行
    ''' </summary>
    Private Function GridSPec_AddRow_Sum(ByVal YPos As Integer, ByVal Title As String, ByVal Value As String) As Integer
        Dim Xpos, Xwidth, Ywidth As Double

        ' The table keeps a margin of 50 on each side, so Xwidth is PageWidth - 100. For example,
        ' a width of 595 gives 495, split into two halves of 247.5.
        Xpos = 50
        Xwidth = Me.QP.PageWidth - 50 - Xpos
        Ywidth = 15


        '计算文本框宽度
        Me.AddSubsettedFont(Title, 0, "")           '设置中英文字体
        Me.QP.SetFillColor(0.8, 0.8, 0.8)
        Me.QP.DrawBox(Xpos, YPos, Xwidth / 2, Ywidth, 1)
        Me.QP.SetTextSize(12)
        ' The title half uses alignment 0 on 0.8 grey; the value half uses alignment 1 on a
        ' lighter 0.9 grey.
        Me.QP.SetTextAlign(0)
        Me.QP.FitTextBox(Xpos, YPos, Xwidth / 2, Ywidth, Title, 0)
        '=========================================='
        Me.AddSubsettedFont(Value, 0, "")           '设置中英文字体
        Me.QP.SetFillColor(0.9, 0.9, 0.9)
        Me.QP.DrawBox(Xpos + Xwidth / 2, YPos, Xwidth / 2, Ywidth, 1)
        Me.QP.SetTextSize(12)
        Me.QP.SetTextAlign(1)
        Me.QP.FitTextBox(Xpos + Xwidth / 2, YPos, Xwidth / 2, Ywidth, Value, 0)

        ' The return value is the top of the next row. There is no page-break check here, unlike
        ' the tech-parameter row, so the caller must leave room above the footer at 800.
        Return YPos + Ywidth
    End Function

    ''' <summary>
    ''' 添加技术参数行
    ''' </summary>
    Private Function GridSPec_AddRow_TechPara(ByVal YPos As Integer, ByVal Title As String, ByVal Unit As String, ByVal Value As String) As Integer
        Dim Xpos, Xwidth, YWidth As Double


        Xpos = 50
        Xwidth = Me.QP.PageWidth - 50 - Xpos
        YWidth = 15 '每行高15

        ' Y 800 is where the common footer rule is drawn. A row at 790 would end at 805, so it
        ' moves to a new page. A row at 785 ends exactly at 800 and stays on this page.
        If YPos + YWidth > 800 Then
            QP.NewPage()
            ' The new page starts at 60, 10 units below the header rule at Y 50.
            YPos = 60
        End If
        Me.AddSubsettedFont(Title, 0, "")           '设置中英文字体
        Me.QP.SetFillColor(0.8, 0.8, 0.8)
        ' The columns split 40 / 10 / 50 percent. With Xwidth 495, the title is 198 wide, the unit
        ' 49.5 and the value 247.5, starting at 50, 248 and 297.5.
        Me.QP.DrawBox(Xpos, YPos, Xwidth * 0.4, YWidth, 1)
        Me.QP.SetTextAlign(0)
        Me.QP.SetTextSize(12)
        Me.QP.FitTextBox(Xpos, YPos, Xwidth * 0.4, YWidth, Title, 0)
        '=========================================='
        Me.AddSubsettedFont(Unit, 0, "")           '设置中英文字体
        Me.QP.SetFillColor(0.8, 0.8, 0.8)
        Me.QP.DrawBox(Xpos + Xwidth * 0.4, YPos, Xwidth * 0.1, YWidth, 1)
        Me.QP.SetTextSize(12)
        Me.QP.SetTextAlign(1)
        Me.QP.FitTextBox(Xpos + Xwidth * 0.4, YPos, Xwidth * 0.1, YWidth, Unit, 0)
        '=========================================='
        Me.AddSubsettedFont(Value, 0, "")           '设置中英文字体
        Me.QP.SetFillColor(0.9, 0.9, 0.9)
        Me.QP.DrawBox(Xpos + Xwidth / 2, YPos, Xwidth / 2, YWidth, 1)
        Me.QP.SetTextSize(12)
        Me.QP.SetTextAlign(1)
        Me.QP.FitTextBox(Xpos + Xwidth / 2, YPos, Xwidth / 2, YWidth, Value, 0)

        ' The return value is the top of the next row; after a page break it is 75, so the
        ' caller's next row follows on the new page.
        Return YPos + YWidth
    End Function
#End Region


End Class
