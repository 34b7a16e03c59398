' Draws four sections of a packing-spec table for an EC product onto the current PDF page through
' the QP object: technical data, materials, motor information and control cable wiring. Each sub
' takes the running vertical position by reference, draws its rows starting at that position and
' returns it moved past its last row, so the caller can place the sections one under another. All
' four share one grid. The left edge is at 20 and the class's row width is split into four equal
' columns with 1-unit gaps. Labels get a 0.8 grey fill and values a 0.9 grey fill. Cell text is
' either fixed bilingual labels joined with vbCrLf or values read from m_Values_PackSpec_EC and
' _m_fandata.
Imports PrilaRen.PDFLIB
Partial Public Class Class_SPecPDF
    'pdf页面对象
    '数值和运算结果 value comes from Dialog box and caculated values

    Private Sub PackSpecEC_AddTechData(ByRef Ypos As Double, CellHeight As Double)
        ' Draws a full-width heading row and then four rows, each holding two label/value pairs.
        ' Ypos moves by CellHeight + 1 after the heading and after rows 1 to 3, and by CellHeight
        ' alone after row 4, so the total advance is 5 * CellHeight + 4. With CellHeight 20 that
        ' is 104. Because Ypos is ByRef, the caller continues from the new position.
        Dim i_X_Start As Integer
        Dim i_LabCell_Width As Double  '标签名称宽度
        Dim i_ValCell_Width As Double  '标签赋值宽度 
        Dim str_Tag As String
        Dim str_Value1 As String
        Dim str_Value2 As String
        '表格信息--常量
        i_X_Start = 20

        ' Four equal columns with three 1-unit gaps fill the row exactly. For a row width of 555,
        ' each column is (555 - 3) / 4 = 138, so the columns start at 20, 159, 298 and 437 and the
        ' last one ends at 575 = 20 + 555. Column n (counting from 0) starts at i_X_Start +
        ' (i_LabCell_Width + 1) * n, which is the x formula every cell below uses.
        i_LabCell_Width = (m_PackSpec_RowWidth - 3) / 4

        i_ValCell_Width = m_PackSpec_RowWidth - i_LabCell_Width - 1


        '技术参数 Technical data
        str_Tag = "技术参数 Technical data"

        ' The heading box spans the whole row width in label grey. The fill colour stays set on QP
        ' until the next SetFillColor, and every later cell sets its own fill first, so cells do
        ' not depend on the order they are drawn in.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, Ypos, m_PackSpec_RowWidth, CellHeight, 1)
        ' AddSubsettedFont receives the exact string that FitTextBox draws next. Every cell in
        ' these subs repeats this pairing, so a new or changed cell should pass its final text to
        ' it before drawing.
        AddSubsettedFont(str_Tag, 6, "")
        QP.SetTextColor(0, 0, 0)
        ' Alignment 0 is set only here. The remaining cells of this sub, and the other three subs,
        ' never call SetTextAlign, so they draw with whatever alignment QP holds when they run.
        QP.SetTextAlign(0)   '左对齐
        ' Headings use size 12 and cells size 8. The size persists on QP, which is why the first
        ' cell after a heading has to set 8 again.
        QP.SetTextSize(12)
        QP.FitTextBox(i_X_Start, Ypos, m_PackSpec_RowWidth, CellHeight, str_Tag, 0)

        '技术参数 行1
        '行距
        Ypos = Ypos + CellHeight + 1

        '工作电压 Supply voltage
        str_Tag = "工作电压" & vbCrLf & "Supply voltage"

        ' Row 1 starts one unit below the heading. The extra 1 in each row advance leaves a
        ' vertical gap of the same size as the horizontal gaps between columns.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, Ypos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值1
        str_Value1 = ""
        str_Value2 = m_Values_PackSpec_EC.SupplyVoltage


        ' The value for column 2 starts at i_X_Start + i_LabCell_Width + 1, which is x = 159 for a
        ' 555-wide row. Only str_Value2 reaches the page.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Value2, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, Ypos, i_LabCell_Width, CellHeight, str_Value2, 0)


        '绝缘等级 insulation class
        str_Tag = "绝缘等级" & vbCrLf & "Insulation class"

        QP.SetFillColor(0.8, 0.8, 0.8)
        ' Column 3 is the second label column; with a width of 138 it starts at 20 + 139 * 2 =
        ' 298.
        QP.DrawBox(i_X_Start + (i_LabCell_Width + 1) * 2, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + (i_LabCell_Width + 1) * 2, Ypos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值2
        str_Value2 = Me._m_fandata.ProductInfo.BaseInfo.Insulation

        QP.SetFillColor(0.9, 0.9, 0.9)
        ' Column 4 closes the row: 20 + 139 * 3 + 138 = 575, which is exactly i_X_Start +
        ' m_PackSpec_RowWidth.
        QP.DrawBox(i_X_Start + (i_LabCell_Width + 1) * 3, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Value2, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + (i_LabCell_Width + 1) * 3, Ypos, i_LabCell_Width, CellHeight, str_Value2, 0)

        '技术参数 行2
        '行距
        Ypos = Ypos + CellHeight + 1

        '最大电流 Max. current
        str_Tag = "最大电流" & vbCrLf & "Max. current"

        ' Row 2 follows the same four-cell pattern. str_Value2 is reused for each value and is
        ' overwritten before every draw, so a stale value can only appear if a new cell omits its
        ' assignment.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, Ypos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值1
        str_Value2 = m_Values_PackSpec_EC.ECPackSpecTable.MaxCurrent

        ' Values come from two sources. Current, power and speed ratings come from
        ' m_Values_PackSpec_EC.ECPackSpecTable, while insulation, protection class and ambient
        ' temperature come from _m_fandata.ProductInfo.BaseInfo.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Value2, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, Ypos, i_LabCell_Width, CellHeight, str_Value2, 0)

        '防护等级 Protection class
        str_Tag = "防护等级" & vbCrLf & "Protection class"

        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start + (i_LabCell_Width + 1) * 2, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + (i_LabCell_Width + 1) * 2, Ypos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值2
        str_Value2 = Me._m_fandata.ProductInfo.BaseInfo.ProtectionLevel

        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + (i_LabCell_Width + 1) * 3, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Value2, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + (i_LabCell_Width + 1) * 3, Ypos, i_LabCell_Width, CellHeight, str_Value2, 0)

        '技术参数 行3
        '行距
        Ypos = Ypos + CellHeight + 1

        '最大功率 Max. power input
        str_Tag = "最大功率" & vbCrLf & "Max. power input"

        ' Row 3 pairs maximum power with balancing quality.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, Ypos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值1
        str_Value2 = m_Values_PackSpec_EC.ECPackSpecTable.MaxPower

        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Value2, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, Ypos, i_LabCell_Width, CellHeight, str_Value2, 0)

        '平衡精度 Balancing quality
        str_Tag = "平衡精度" & vbCrLf & "Balancing quality"

        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start + (i_LabCell_Width + 1) * 2, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + (i_LabCell_Width + 1) * 2, Ypos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值2
        str_Value2 = "G6.3"

        ' Balancing quality is the fixed text G6.3 and is not read from any data source, so every
        ' sheet drawn by this sub shows the same value.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + (i_LabCell_Width + 1) * 3, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Value2, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + (i_LabCell_Width + 1) * 3, Ypos, i_LabCell_Width, CellHeight, str_Value2, 0)

        '技术参数 行4
        '行距
        Ypos = Ypos + CellHeight + 1

        '最大转速 Max. speed
        str_Tag = "最大转速" & vbCrLf & "Max. speed"

        ' Row 4 pairs maximum speed with the ambient temperature range.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, Ypos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值1
        str_Value2 = m_Values_PackSpec_EC.ECPackSpecTable.MaxSpeed

        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Value2, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, Ypos, i_LabCell_Width, CellHeight, str_Value2, 0)

        '使用温度范围 Perm.amb.temp
        str_Tag = "使用温度范围" & vbCrLf & "Perm.amb.temp"

        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start + (i_LabCell_Width + 1) * 2, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + (i_LabCell_Width + 1) * 2, Ypos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值2
        str_Value2 = Me._m_fandata.ProductInfo.BaseInfo.AmbTempMin & "℃~+" & Me._m_fandata.ProductInfo.BaseInfo.AmbTempMax & "℃"

        ' The range is built by concatenation, with a literal "+" placed before the maximum.
        ' AmbTempMin -25 and AmbTempMax 60 give "-25℃~+60℃". The ℃ signs go through
        ' AddSubsettedFont together with the digits.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + (i_LabCell_Width + 1) * 3, Ypos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Value2, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        ' After this last cell, Ypos moves by CellHeight alone, with no +1. It therefore ends at
        ' the bottom edge of row 4, and no gap is added below this section here.
        QP.FitTextBox(i_X_Start + (i_LabCell_Width + 1) * 3, Ypos, i_LabCell_Width, CellHeight, str_Value2, 0)

        '技术参数 行5
        '行距
        Ypos = Ypos + CellHeight

    End Sub

    ''' <summary>
    ''' Draws a full-width heading and then two rows, each with a label in column 1 and a value box
    ''' spanning columns 2 to 4. YPos moves by 3 * CellHeight + 2 in total, which is 62 for
    ''' CellHeight 20.
    ''' </summary>
    Private Sub PackSpecEC_AddMaterial(ByRef YPos As Double, CellHeight As Double)
        Dim i_X_Start As Integer

        Dim i_LabCell_Width As Double  '标签名称宽度

        Dim str_Title As String
        Dim str_Tag As String
        Dim str_Value As String

        '表格信息--常量
        i_X_Start = 20
        str_Title = ""

        ' Same column width as in the technical data table, so the label column lines up with the
        ' one above when the sections are stacked.
        i_LabCell_Width = (m_PackSpec_RowWidth - 3) / 4

        '标题 材料 Material
        str_Tag = "材料 Material"

        ' The heading uses the full-row, 12-point pattern of the technical data heading, in the
        ' same label grey.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, m_PackSpec_RowWidth, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(12)
        QP.FitTextBox(i_X_Start, YPos, m_PackSpec_RowWidth, CellHeight, str_Tag, 0)


        '材料 行1
        '行距
        YPos = YPos + CellHeight + 1
        '控制盒 Electronics enclosure 
        str_Tag = "控制盒" & vbCrLf & "Electronics enclosure"

        ' Row 1 sits one unit below the heading, with the label in the first column only.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值1
        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.ControlBox_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.ControlBox_En


        ' The value box starts after the label column and its gap, and its width is RowWidth -
        ' label - 1. It therefore covers the three remaining columns and both gaps between them:
        ' 555 - 138 - 1 = 416, running from x = 159 to 575. The same expression is repeated in
        ' FitTextBox, so the two must change together.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        ' The value holds the Chinese and English text on two lines joined with vbCrLf. Both lines
        ' go to AddSubsettedFont and FitTextBox as a single string.
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

        '叶轮 Impeller
        YPos = YPos + CellHeight + 1

        str_Tag = "叶轮" & vbCrLf & "Impeller"

        ' The impeller row sits one unit below the control box row, with the label in the left
        ' column.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值
        str_Value = Class_Function.TypeID2Name(Me._m_fandata.ProductInfo.BaseInfo.ImpellerMaterial, "ImpellerMaterial", "CH") & vbCrLf & Class_Function.TypeID2Name(Me._m_fandata.ProductInfo.BaseInfo.ImpellerMaterial, "ImpellerMaterial", "EN")


        ' The impeller material ID is passed to Class_Function.TypeID2Name twice under the
        ' "ImpellerMaterial" key, once with "CH" and once with "EN". The two results are stacked
        ' with vbCrLf. Unlike the control box row, this value comes from _m_fandata rather than
        ' m_Values_PackSpec_EC.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        ' The closing advance of CellHeight, with no gap, leaves YPos at the bottom edge of the
        ' impeller row.
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)


        '材料行3
        '行距
        YPos = YPos + CellHeight

    End Sub
    ''' <summary>
    ''' Draws three rows with no heading row. The first row is placed at the incoming YPos itself.
    ''' Each row has a label in column 1 and a two-line Chinese/English value across columns 2 to 4.
    ''' YPos moves by 3 * CellHeight + 2 overall.
    ''' </summary>
    Private Sub PackSpecEC_AddMotorInfo(ByRef YPos As Double, CellHeight As Double)
        Dim i_X_Start As Integer

        Dim i_LabCell_Width As Double  '标签名称宽度

        Dim str_Tag As String
        Dim str_Value As String

        '表格信息--常量
        i_X_Start = 20

        ' Same four-column split as the other sections; only the first column's width is used
        ' directly.
        i_LabCell_Width = (m_PackSpec_RowWidth - 3) / 4

        '行1 电机类型 Motor type
        str_Tag = "电机类型" & vbCrLf & "Motor type"

        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值1
        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.MotorDesc_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.MotorDesc_En


        ' Motor description, speed setting and speed feedback are all read from ECPackSpecTable as
        ' _Ch/_En pairs and joined with vbCrLf.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

        '行2 调速 Speed control
        '行距
        YPos = YPos + CellHeight + 1

        str_Tag = "调速" & vbCrLf & "Speed control"

        ' Row 2 starts CellHeight + 1 below row 1.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值
        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.SpeedSet_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.SpeedSet_En

        ' The value box spans columns 2 to 4, with the same x and width expressions as in the
        ' material rows.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

        '行3 速度反馈 Speed feedback
        '行距
        YPos = YPos + CellHeight + 1

        str_Tag = "速度反馈" & vbCrLf & "Speed feedback"

        ' Row 3 is the last fixed row of this section.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值
        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.SpeedFeed_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.SpeedFeed_En

        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        ' The final advance adds only CellHeight, so YPos ends at the bottom edge of row 3 with no
        ' trailing gap.
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)


        '行4 空行
        '行距
        YPos = YPos + CellHeight


    End Sub

    ''' <summary>
    ''' Draws a heading, five fixed rows (cable spec and the blue, yellow, red and white lines),
    ''' then up to five optional extension rows. YPos moves by (5 + k) * (CellHeight + 1) +
    ''' CellHeight, where k is the number of extension rows drawn. With CellHeight 20 and two
    ''' extensions that is 7 * 21 + 20 = 167.
    ''' </summary>
    Private Sub PackSpecEC_AddControlCableInfo(ByRef YPos As Double, CellHeight As Double)
        Dim i_X_Start As Integer

        Dim i_LabCell_Width As Double  '标签名称宽度

        Dim str_Title As String
        Dim str_Tag As String
        Dim str_Value As String

        '表格信息--常量
        i_X_Start = 20

        ' Same column width as the other sections, so the label column stays aligned across the
        ' whole sheet.
        i_LabCell_Width = (m_PackSpec_RowWidth - 3) / 4
        '标题
        str_Title = ""
        '线缆规格以及颜色标识 Cable spec. and color identification
        str_Tag = "线缆规格以及颜色标识 Cable spec. and color identification"

        ' The heading text is longer than the others but is still fitted into a single full-width
        ' box at size 12.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, m_PackSpec_RowWidth, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(12)
        QP.FitTextBox(i_X_Start, YPos, m_PackSpec_RowWidth, CellHeight, str_Tag, 0)

        '行1 控制线缆规格 Control cable spec.
        '行距
        YPos = YPos + CellHeight + 1

        str_Tag = "控制线缆规格" & vbCrLf & "Control cable spec."

        ' The control cable spec row comes first after the heading.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)

        '数值
        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.CLineSpec_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.CLineSpec_En

        ' Each cable value is a _Ch/_En pair from ECPackSpecTable, drawn as two lines across
        ' columns 2 to 4.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

        '行2 蓝色控制线缆 Blue control lines
        '行距
        YPos = YPos + CellHeight + 1

        str_Tag = "蓝色控制线" & vbCrLf & "Blue control line"

        ' The four colour rows share one layout and differ only in their label text and the
        ' ECPackSpecTable fields they read.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)


        '数值1

        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.ClineBlue_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.ClineBlue_En

        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

        '行3 黄色控制线缆 yellow control lines 
        '行距
        YPos = YPos + CellHeight + 1

        str_Tag = "黄色控制线" & vbCrLf & "Yellow control line"

        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)


        '数值1

        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.CLineYellow_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.CLineYellow_En

        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

        '行4 红色控制线缆 red lines
        '行距
        YPos = YPos + CellHeight + 1

        str_Tag = "红色控制线" & vbCrLf & "Red control line"

        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)


        '数值1

        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.CLineRed_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.CLineRed_En

        ' This is the red line value, from the CLineRed_Ch and CLineRed_En pair.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

        '行5 白色控制线缆 white control lines
        '行距
        YPos = YPos + CellHeight + 1

        str_Tag = "白色控制线" & vbCrLf & "White control line"

        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
        AddSubsettedFont(str_Tag, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)


        '数值1

        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.CLineWhite_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.CLineWhite_En

        ' The white line row is the last fixed row. Without extensions, the section ends after it.
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
        AddSubsettedFont(str_Value, 6, "")
        '单元格文字颜色
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)


        '行6 扩展线缆1
        If m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Title_CH.Length > 0 Then
            '行距
            YPos = YPos + CellHeight + 1

            ' Extension rows are nested. Row N is reached only when every earlier extension title
            ' is non-empty. For example, if the Ext1 and Ext2 titles are set and Ext3 is empty,
            ' two rows are drawn and any Ext4 or Ext5 data is ignored. Only the Chinese title is
            ' tested, and because .Length is read directly it must not be Nothing. An entry with a
            ' Chinese title but no English one still gets a row.
            str_Tag = m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Title_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Title_EN

            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
            AddSubsettedFont(str_Tag, 6, "")
            '单元格文字颜色
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)


            '数值1

            str_Value = m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Desc_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Desc_EN

            ' The YPos advance for an extension sits inside its If, so a skipped extension adds no
            ' vertical space.
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
            AddSubsettedFont(str_Value, 6, "")
            '单元格文字颜色
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

            '行7 扩展线缆2
            If m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Title_CH.Length > 0 Then
                '行距
                YPos = YPos + CellHeight + 1

                ' Extension 2 is drawn only when Ext1 was drawn and Ext2_Title_CH is non-empty.
                str_Tag = m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Title_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Title_EN

                QP.SetFillColor(0.8, 0.8, 0.8)
                QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
                AddSubsettedFont(str_Tag, 6, "")
                '单元格文字颜色
                QP.SetTextColor(0, 0, 0)
                QP.SetTextSize(8)
                QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)


                '数值1

                str_Value = m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Desc_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Desc_EN

                QP.SetFillColor(0.9, 0.9, 0.9)
                QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
                AddSubsettedFont(str_Value, 6, "")
                '单元格文字颜色
                QP.SetTextColor(0, 0, 0)
                QP.SetTextSize(8)
                QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

                '行8 扩展线缆3
                If m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Title_CH.Length > 0 Then

                    '行距
                    YPos = YPos + CellHeight + 1

                    ' Extension 3 follows the same rule, one nesting level deeper.
                    str_Tag = m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Title_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Title_EN

                    QP.SetFillColor(0.8, 0.8, 0.8)
                    QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
                    AddSubsettedFont(str_Tag, 6, "")
                    '单元格文字颜色
                    QP.SetTextColor(0, 0, 0)
                    QP.SetTextSize(8)
                    QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)


                    '数值1

                    str_Value = m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Desc_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Desc_EN

                    QP.SetFillColor(0.9, 0.9, 0.9)
                    QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
                    AddSubsettedFont(str_Value, 6, "")
                    '单元格文字颜色
                    QP.SetTextColor(0, 0, 0)
                    QP.SetTextSize(8)
                    QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)

                    '行9 扩展线缆4
                    If m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Title_CH.Length > 0 Then

                        '行距
                        YPos = YPos + CellHeight + 1

                        ' Extension 4 is reached only if titles 1 to 3 were all non-empty.
                        str_Tag = m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Title_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Title_EN

                        QP.SetFillColor(0.8, 0.8, 0.8)
                        QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
                        AddSubsettedFont(str_Tag, 6, "")
                        '单元格文字颜色
                        QP.SetTextColor(0, 0, 0)
                        QP.SetTextSize(8)
                        QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)


                        '数值1

                        str_Value = m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Desc_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Desc_EN

                        QP.SetFillColor(0.9, 0.9, 0.9)
                        QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
                        AddSubsettedFont(str_Value, 6, "")
                        '单元格文字颜色
                        QP.SetTextColor(0, 0, 0)
                        QP.SetTextSize(8)
                        QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)


                        '行10 扩展线缆5
                        If m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Title_CH.Length > 0 Then

                            '行距
                            YPos = YPos + CellHeight + 1

                            ' Extension 5 is the deepest level; the section has no sixth extension
                            ' field.
                            str_Tag = m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Title_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Title_EN

                            QP.SetFillColor(0.8, 0.8, 0.8)
                            QP.DrawBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, 1)
                            AddSubsettedFont(str_Tag, 6, "")
                            '单元格文字颜色
                            QP.SetTextColor(0, 0, 0)
                            QP.SetTextSize(8)
                            QP.FitTextBox(i_X_Start, YPos, i_LabCell_Width, CellHeight, str_Tag, 0)


                            '数值1

                            str_Value = m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Desc_CH & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Desc_EN

                            QP.SetFillColor(0.9, 0.9, 0.9)
                            QP.DrawBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, 1)
                            AddSubsettedFont(str_Value, 6, "")
                            '单元格文字颜色
                            QP.SetTextColor(0, 0, 0)
                            QP.SetTextSize(8)
                            ' Whichever branch ends the drawing, the closing advance of CellHeight
                            ' runs exactly once. YPos therefore ends at the bottom edge of the
                            ' last row drawn.
                            QP.FitTextBox(i_X_Start + i_LabCell_Width + 1, YPos, m_PackSpec_RowWidth - i_LabCell_Width - 1, CellHeight, str_Value, 0)
                        End If

                    End If
                End If
            End If
        End If

        '行距
        YPos = YPos + CellHeight
    End Sub


End Class
