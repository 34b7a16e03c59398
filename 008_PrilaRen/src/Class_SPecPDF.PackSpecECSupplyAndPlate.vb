' Draws two blocks of an outer-box label table into the PDF through QP: a supply-cable block whose
' rows depend on the product's phase count, and a nameplate block with manufacturer, model and
' electrical ratings. Every cell follows the same pattern: set a fill color, draw the box, pass
' the text to AddSubsettedFont, then fit the text into the same rectangle at size 8 (size 12 for
' the nameplate header). Both methods share one grid: a left edge of 20, a row width of
' m_PackSpec_RowWidth split into four columns with 1-unit gaps, title cells filled at 0.8 gray and
' data cells at 0.9. The ByRef YPos cursor is advanced row by row so the caller can place the next
' block directly below.
Option Strict Off
Option Explicit On

Imports PrilaRen.PDFLIB
Partial Public Class Class_SPecPDF

    ''' <summary>
    ''' 外箱标贴信息 添加 电源线缆 规格信息
    ''' </summary>
    ''' <param name="YPos"></param>
    ''' <param name="CellHeight"></param>
    ''' <remarks></remarks>
    Private Sub PackSpecEC_AddSupplyCableInfo(ByRef YPos As Double, ByVal CellHeight As Double)

        Dim CellWidth_Title, XPos_Title As Double

        Dim Text_Title, Text_Data As String

        XPos_Title = 20
        ' Four equal columns plus three 1-unit gaps fill the row exactly, since 4*w + 3 =
        ' RowWidth. For example, RowWidth 403 gives w = 100, with columns starting at x = 20, 121,
        ' 222 and 323.
        CellWidth_Title = (m_PackSpec_RowWidth - 3.0) / 4
        ' Starts empty because Text_Data is only assigned inside the phase branches. When
        ' PhaseCount is neither 3 nor 1, only the title cell below is drawn.
        Text_Data = ""

        '电源线缆规格
        Text_Title = "电源线缆规格" & vbCrLf & "Supply cable spec."
        ' The fill color must be set before DrawBox so it applies to this box. The 0.8 gray marks
        ' title cells and 0.9 marks data cells throughout both methods.
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(XPos_Title, YPos, CellWidth_Title, CellHeight, 1)
        ' Each string goes through AddSubsettedFont immediately before FitTextBox draws it, and
        ' every cell in both methods repeats this pairing.
        AddSubsettedFont(Text_Title, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

        ' Only phase counts 3 and 1 produce cable rows. For any other value the row holds just the
        ' title cell, and YPos still advances by CellHeight after End If.
        If (_m_fandata.ProductInfo.PhaseCount = 3) Then '3相

            ' The spec value spans from the second column to the row's right edge: it starts at 20
            ' + w + 1 and is RowWidth - w - 1 wide, so it ends at 20 + RowWidth.
            Text_Data = m_Values_PackSpec_EC.ECPackSpecTable.PLineSpec_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.PLineSpec_En
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, 1)
            AddSubsettedFont(Text_Data, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, Text_Data, 0)
            ' Each finished row moves the cursor by its height plus a 1-unit gap before the next
            ' row.
            YPos = YPos + CellHeight + 1

            '棕色电源线
            Text_Title = "棕色电源线" & vbCrLf & "Brown supply line(R)"
            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(XPos_Title, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Title, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

            Text_Data = m_Values_PackSpec_EC.ECPackSpecTable.PLineBrown_Ch
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Data, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, Text_Data, 0)

            Text_Title = "蓝色电源线" & vbCrLf & "Blue supply line(S)"
            QP.SetFillColor(0.8, 0.8, 0.8)
            ' Column k (counting from 0) starts at 20 + (w + 1) * k. With w = 100 and k = 2 this
            ' gives x = 222.
            QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Title, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

            Text_Data = m_Values_PackSpec_EC.ECPackSpecTable.PLineBlue_Ch
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Data, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, Text_Data, 0)
            ' Moves down to the second conductor row, which holds T and PE.
            YPos = YPos + CellHeight + 1


            Text_Title = "黑色电源线" & vbCrLf & "Black supply line(T)"
            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(XPos_Title, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Title, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

            Text_Data = m_Values_PackSpec_EC.ECPackSpecTable.PLineBlack_Ch
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Data, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, Text_Data, 0)

            Text_Title = "黄绿色电源线" & vbCrLf & "Green/yellow line(PE)"
            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Title, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

            ' Only the PE value joins the Chinese and English fields. The brown, blue and black
            ' cells show only the Chinese field.
            Text_Data = m_Values_PackSpec_EC.ECPackSpecTable.PLineYGreen_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.PLineYGreen_En
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Data, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            ' The cursor is not advanced here; the shared step after End If moves past this last
            ' row.
            QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, Text_Data, 0)


        ElseIf (_m_fandata.ProductInfo.PhaseCount = 1) Then '单相

            ' The single-phase path repeats the full-width spec row. It then puts black and blue
            ' on one row and gives PE a row of its own.
            Text_Data = m_Values_PackSpec_EC.ECPackSpecTable.PLineSpec_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.PLineSpec_En
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, 1)
            AddSubsettedFont(Text_Data, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, Text_Data, 0)
            YPos = YPos + CellHeight + 1

            ' Unlike the three-phase titles, these titles carry no R/S/T letters.
            Text_Title = "黑色电源线" & vbCrLf & "Black supply line"
            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(XPos_Title, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Title, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

            Text_Data = m_Values_PackSpec_EC.ECPackSpecTable.PLineBlack_Ch
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Data, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, Text_Data, 0)


            Text_Title = "蓝色电源线" & vbCrLf & "Blue supply line"
            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Title, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

            Text_Data = m_Values_PackSpec_EC.ECPackSpecTable.PLineBlue_Ch
            QP.SetFillColor(0.9, 0.9, 0.9)
            QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Data, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, Text_Data, 0)
            ' Advances past the black/blue row so that PE starts a new row at the left edge.
            YPos = YPos + CellHeight + 1

            Text_Title = "黄绿色电源线" & vbCrLf & "Green/yellow line(PE)"
            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(XPos_Title, YPos, CellWidth_Title, CellHeight, 1)
            AddSubsettedFont(Text_Title, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

            Text_Data = m_Values_PackSpec_EC.ECPackSpecTable.PLineYGreen_Ch & vbCrLf & m_Values_PackSpec_EC.ECPackSpecTable.PLineYGreen_En
            QP.SetFillColor(0.9, 0.9, 0.9)
            ' With no partner conductor on this row, the PE data cell takes the full remaining
            ' width, like the spec row.
            QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, 1)
            AddSubsettedFont(Text_Data, 6, "")
            QP.SetTextColor(0, 0, 0)
            QP.SetTextSize(8)
            QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, Text_Data, 0)

        End If
        ' This last step adds no 1-unit gap, so YPos ends exactly at the bottom of the last row
        ' drawn. With a start of 0 and CellHeight 10, both phase paths draw rows at 0, 11 and 22
        ' and return 32.
        YPos = YPos + CellHeight

    End Sub

    ''' <summary>
    ''' 外箱标贴信息 添加 铭牌信息
    ''' </summary>
    ''' <param name="YPos"></param>
    ''' <param name="CellHeight"></param>
    ''' <remarks></remarks>
    Private Sub PackSpecEC_AddPlateInfo(ByRef YPos As Double, ByVal CellHeight As Double)

        Dim CellWidth_Title, XPos_Title As Double

        Dim Text_Title, Text_Data As String

        XPos_Title = 20
        ' Uses the same four-column grid as the cable block, so the columns of the two blocks line
        ' up.
        CellWidth_Title = (m_PackSpec_RowWidth - 3.0) / 4

        '铭牌标识 Content of NamePlate
        Text_Title = "铭牌标识 Content of NamePlate"
        QP.SetFillColor(0.8, 0.8, 0.8)
        ' The header spans the whole row and uses text size 12 instead of the size 8 used for the
        ' other cells.
        QP.DrawBox(XPos_Title, YPos, m_PackSpec_RowWidth, CellHeight, 1)
        AddSubsettedFont(Text_Title, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(12)
        QP.FitTextBox(XPos_Title, YPos, m_PackSpec_RowWidth, CellHeight, Text_Title, 0)
        YPos = YPos + CellHeight + 1

        '生产厂商
        Text_Title = "生产厂商" & vbCrLf & "Manufacture"
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(XPos_Title, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Title, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

        ' The manufacturer text is a fixed literal and is not read from product data.
        Text_Data = "示范风机制造厂" & vbCrLf & "Sample Fan Works Inc."
        QP.SetFillColor(0.9, 0.9, 0.9)
        ' The data cell fills the rest of the row, so this row has a single title/data pair.
        QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, 1)
        AddSubsettedFont(Text_Data, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, Text_Data, 0)
        YPos = YPos + CellHeight + 1

        '型号
        Text_Title = "型号" & vbCrLf & "Model"
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(XPos_Title, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Title, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

        ' The model cell shows the product name from _m_fandata, while the ratings below come from
        ' m_Values_PackSpec_EC.
        Text_Data = _m_fandata.ProductInfo.BaseInfo.ProductName
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, 1)
        AddSubsettedFont(Text_Data, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, m_PackSpec_RowWidth - CellWidth_Title - 1, CellHeight, Text_Data, 0)
        YPos = YPos + CellHeight + 1

        '电压
        Text_Title = "电压" & vbCrLf & "Voltage"
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(XPos_Title, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Title, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

        ' Voltage, current, power and speed are shown exactly as stored and are paired two per row
        ' in the four-column grid.
        Text_Data = m_Values_PackSpec_EC.Nvoltage
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Data, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, Text_Data, 0)

        '电流
        Text_Title = "电流" & vbCrLf & "Current"
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Title, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

        Text_Data = m_Values_PackSpec_EC.Ncurrent
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Data, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, Text_Data, 0)
        ' Moves down to the second rating row, which holds power input and speed.
        YPos = YPos + CellHeight + 1

        '输入功率
        Text_Title = "输入功率" & vbCrLf & "Power Input"
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(XPos_Title, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Title, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

        Text_Data = m_Values_PackSpec_EC.Npower
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Data, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title + CellWidth_Title + 1, YPos, CellWidth_Title, CellHeight, Text_Data, 0)

        '转速
        Text_Title = "转速" & vbCrLf & "Speed"
        QP.SetFillColor(0.8, 0.8, 0.8)
        QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Title, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 2, YPos, CellWidth_Title, CellHeight, Text_Title, 0)

        Text_Data = m_Values_PackSpec_EC.Nspeed
        QP.SetFillColor(0.9, 0.9, 0.9)
        QP.DrawBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, 1)
        AddSubsettedFont(Text_Data, 6, "")
        QP.SetTextColor(0, 0, 0)
        QP.SetTextSize(8)
        QP.FitTextBox(XPos_Title + (CellWidth_Title + 1) * 3, YPos, CellWidth_Title, CellHeight, Text_Data, 0)
        ' As in the cable block, the final advance adds no gap. Five rows with CellHeight 10 from
        ' YPos 0 sit at 0, 11, 22, 33 and 44, so the method returns 54.
        YPos = YPos + CellHeight

    End Sub


End Class
