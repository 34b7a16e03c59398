Imports System.IO

Partial Public Class Class_SPecPDF

    ''' <summary>
    ''' Bundles everything the fan-grid datasheet needs. GridSpec_GeneratePDF reads FanData,
    ''' FanGridData and the five Chart_ strings, which it passes as image file paths. The whole
    ''' structure is then handed on to GridSpec_AddCommonContent, so Title, Logo, the footers and
    ''' ExportMark travel with it even though the grid pages themselves never read them.
    ''' </summary>
    Public Structure FanGridExport
        Dim FanData As Class_MZProduct.ProductAllData
        Dim FanGridData As Form_FanGrid.GridOutput
        Dim Chart_Airflow As String
        Dim Chart_Power As String
        Dim Chart_Eff As String
        Dim Chart_Octave As String
        Dim Chart_Layout As String

        Dim Title As String
        Dim Logo As String

        Dim Footer1 As String
        Dim Footer2 As String
        Dim Footer3 As String


        Dim ExportMark As String

    End Structure

    ''' <summary>
    ''' Holds the text and picture paths for a standard specification. Most sections come as a Title
    ''' plus a Content or Pic pair. The five DefineN groups add an integer InsertPos, and DSPOption
    ''' carries the matching visibility flags.
    ''' </summary>
    Public Structure StdSpec
        Dim Cover As String
        Dim Logo As String
        Dim Title As String
        Dim ModelName As String
        Dim TypeName As String
        Dim Photo As String
        Dim Manufacture As String
        Dim Signature As String
        Dim Intro_Title As String
        Dim Intro_Content As String
        Dim Range_Title As String
        Dim Range_Content As String
        Dim Env_Title As String
        Dim Env_Content As String
        Dim Approval_Title As String
        Dim Approval_Content As String
        Dim Tech_Title As String
        Dim Tech_Content As String
        Dim Structure_Title As String
        Dim Structure_Content As String
        Dim TechPara_Title As String
        Dim TechPara_Content As String
        Dim DPPara_Title As String
        Dim DPPara_Content As String
        Dim Performance_Title As String
        Dim Performance_AirFlowPic_Title As String
        Dim Performance_AirFlowPic As String
        Dim Performance_PowerInputPic_Title As String
        Dim Performance_PowerInputPic As String
        Dim Performance_EffPic_Title As String
        Dim Performance_EffPic As String
        Dim TestData_Title As String
        Dim TestData_Content As String
        Dim Drawing_Title As String
        Dim Drawing_Pic As String
        Dim Connection_Title As String
        Dim Connection_Pic As String
        Dim NamePlate_Title As String
        Dim NamePlate_Pic As String
        Dim Schema_Title As String
        Dim Schema_Pic As String
        Dim Interface_Title As String
        Dim Interface_Content As String
        Dim Notice_Title As String
        Dim Notice_Content As String
        Dim Life_Title As String
        Dim Life_Content As String
        Dim Footer1 As String
        Dim Footer2 As String
        Dim Footer3 As String
        Dim Define1_Title As String
        Dim Define1_Content As String
        ''' <summary>
        ''' An integer position kept alongside a user-defined section's title and content. The same
        ''' pattern repeats for Define2 to Define5.
        ''' </summary>
        Dim Define1_InsertPos As Integer
        Dim Define2_Title As String
        Dim Define2_Content As String
        Dim Define2_InsertPos As Integer
        Dim Define3_Title As String
        Dim Define3_Content As String
        Dim Define3_InsertPos As Integer
        Dim Define4_Title As String
        Dim Define4_Content As String
        Dim Define4_InsertPos As Integer
        Dim Define5_Title As String
        Dim Define5_Content As String
        Dim Define5_InsertPos As Integer
        Dim ChangeRecord_Title As String
        Dim ChangeRecord_Content As String
        Dim ExportMark As String
        ''' <summary>
        ''' Carries one Boolean per section, in the StdSpecDsp layout declared below.
        ''' </summary>
        Dim DSPOption As StdSpecDsp
    End Structure

    ''' <summary>
    ''' Holds one flag per StdSpec section. A section's Title and Content, or Title and Pic, share a
    ''' single flag, such as Intro for Intro_Title and Intro_Content.
    ''' </summary>
    Public Structure StdSpecDsp
        Dim Cover As Boolean
        Dim Logo As Boolean
        Dim Title As Boolean
        Dim ModelName As Boolean
        Dim TypeName As Boolean
        Dim Photo As Boolean
        Dim Manufacture As Boolean
        Dim Signature As Boolean
        Dim Intro As Boolean
        Dim Range As Boolean
        Dim Env As Boolean
        Dim Approval As Boolean
        Dim Tech As Boolean
        Dim Struct As Boolean
        Dim TechPara As Boolean
        Dim DPPara As Boolean
        Dim Performance As Boolean
        Dim TestData As Boolean
        Dim Drawing As Boolean
        Dim Connection As Boolean
        Dim NamePlate As Boolean
        Dim Schema As Boolean
        ''' <summary>
        ''' Has a trailing underscore because Interface is a reserved word in Visual Basic.
        ''' </summary>
        Dim Interface_ As Boolean
        Dim Notice As Boolean
        Dim Life As Boolean
        Dim Footer1 As Boolean
        Dim Footer2 As Boolean
        Dim Footer3 As Boolean
        Dim Define1 As Boolean
        Dim Define2 As Boolean
        Dim Define3 As Boolean
        Dim Define4 As Boolean
        Dim Define5 As Boolean
        Dim ChangeRecord As Boolean
        Dim ExportMark As Boolean
    End Structure

    ''' <summary>
    ''' Lays out the grid datasheet top to bottom with one running vertical cursor, RowMargin. Each
    ''' block draws at the cursor and then advances it: the row helpers return the new cursor, and
    ''' fixed blocks add their own height. The order runs photo and layout, summary rows, terminal
    ''' parameters, one section per working point, then the charts and the octave table. The common
    ''' content goes in after that, and finally the file is saved. The method returns the path it
    ''' built, whether or not the save succeeded.
    ''' </summary>
    Public Function GridSpec_GeneratePDF(ByVal SPec As FanGridExport) As String
        Dim FileName As String = ""

        ' Sets the vertical cursor in page units, starting 60 from the top. Every page break below
        ' resets it to the same 60.
        Dim RowMargin As Double = 60


        Dim ContentX As Integer = 50
        ' Stops the right edge 50 short of the page width. With ContentX also 50, ContentLenth is
        ' the page width minus 100, giving equal side margins.
        Dim ContentW As Double = QP.PageWidth() - 50
        Dim ContentLenth As Double = ContentW - ContentX

        ' Sets the height used for every header band and octave-table row. The page-break checks
        ' below budget space in multiples of it.
        Dim TitleHeight As Integer = 15

        QP.NewDocument()

        QP.SetOrigin(1) 'Top left corner of the page is the point (0,0)
        QP.SetPageSize("A4") 'Set to A4 paper size

        ' --- Add a Photo-- -
        QP.AddImageFromFile(SPec.FanData.ProductInfo.Photo, 6)
        ' Places the photo in a 270 by 120 box at x 50. The layout chart starts at x 290, so the
        ' two sit side by side with a 20-unit gap between them.
        QP.FitImage(ContentX, RowMargin, 270, 120, 1, 1, 0)

        QP.AddImageFromFile(SPec.Chart_Layout, 6)
        QP.FitImage(290, RowMargin, 290, 120, 1, 1, 0)
        ' Advances the cursor by the 120 image height plus a 10 gap, so the first row starts at 60
        ' + 130 = 190.
        RowMargin += 130

        Dim RowTitle As String
        Dim RowName As String
        Dim RowValue As String

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0489", "")
        RowValue = SPec.FanData.ProductInfo.BaseInfo.ProductName
        ' GridSPec_AddRow_Sum returns the cursor after its row, and the following +1 leaves a
        ' one-unit gap before the next row.
        RowMargin = GridSPec_AddRow_Sum(RowMargin, RowTitle, RowValue)
        RowMargin += 1

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0490", "") '"总数量"
        ' Builds the count, then the per-row counts in parentheses. For FanCount 6 and FanRows {3,
        ' 3} the loop yields "6 | (3,3)". Only the last element appends the closing parenthesis,
        ' so an empty FanRows leaves the text as "6 | (".
        RowValue = SPec.FanGridData.FanCount & " | ("
        For i = 0 To (SPec.FanGridData.LayOut.FanRows.Length - 1)
            If i = (SPec.FanGridData.LayOut.FanRows.Length - 1) Then
                RowValue = RowValue & SPec.FanGridData.LayOut.FanRows(i) & ")"
            Else
                RowValue = RowValue & SPec.FanGridData.LayOut.FanRows(i) & ","
            End If
        Next
        RowMargin = GridSPec_AddRow_Sum(RowMargin, RowTitle, RowValue)
        RowMargin += 1

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0491", "") '"叶轮直径"
        RowValue = SPec.FanGridData.FanSize & " mm"
        RowMargin = GridSPec_AddRow_Sum(RowMargin, RowTitle, RowValue)
        RowMargin += 1

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0492", "") '"空间尺寸"
        RowValue = SPec.FanGridData.LayOut.SizeW & " × " & SPec.FanGridData.LayOut.SizeH & " mm"
        RowMargin = GridSPec_AddRow_Sum(RowMargin, RowTitle, RowValue)
        RowMargin += 1

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0493", "") '"末端空间"
        RowValue = SPec.FanGridData.TotalSpace & " mm"
        RowMargin = GridSPec_AddRow_Sum(RowMargin, RowTitle, RowValue)
        ' Advances 15 + 5 = 20 units, leaving room before the coloured header band that follows.
        RowMargin += (TitleHeight + 5)

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0494", "") '"末端参数"
        AddSubsettedFont(RowTitle, 0, "")
        QP.SetFillColor(0.7, 0.8, 0.9)
        ' The band spans the full content width at TitleHeight. Its title is centred because
        ' alignment 1 is set just before the text is fitted.
        QP.DrawBox(ContentX, RowMargin, ContentLenth, TitleHeight, 1)
        QP.SetTextSize(12)
        QP.SetTextAlign(1)
        QP.FitTextBox(ContentX, RowMargin, ContentLenth, TitleHeight, RowTitle, 0)

        ' Moves past the band plus a one-unit gap. The first TechPara row therefore starts
        ' directly here, and each later row passes RowMargin + 1 to keep the same gap.
        RowMargin += TitleHeight + 1


        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0495", "") '"电机型号"
        RowName = ""
        RowValue = SPec.FanData.ProductInfo.BaseInfo.Motortype
        RowMargin = GridSPec_AddRow_TechPara(RowMargin, RowTitle, RowName, RowValue)

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0496", "") '"供电方式"
        RowName = "-"
        RowValue = SPec.FanGridData.Supply & "  " & SPec.FanGridData.Frequency & "Hz"
        RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0497", "") '"进风温度范围"
        RowName = "℃"
        RowValue = SPec.FanGridData.Temperature
        RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0498", "") '"转速"
        RowName = "rpm"
        RowValue = SPec.FanGridData.Speed
        RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0499", "") '"功率"
        RowName = "W"
        RowValue = SPec.FanGridData.PowerInput
        RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "0500", "") '"电流"
        RowName = "A"
        RowValue = SPec.FanGridData.Current
        RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A501", "") 'K值
        RowName = "-"
        ' IIf evaluates both branches and returns Object. A KValue of exactly 0 prints as N/A, and
        ' any other value prints as the number itself.
        RowValue = IIf(SPec.FanGridData.KValue = 0, "N/A", SPec.FanGridData.KValue)
        RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A502", "") '2015SFP
        RowName = "-"
        RowValue = SPec.FanGridData.ErP2015Data
        RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A503", "") '2020SFP
        RowName = "-"
        RowValue = SPec.FanGridData.ErP2020Data
        RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

        ' Repeats a titled block of nine rows for each working point in GridDPParas. The index i
        ' also selects the tag number and its colour.
        For i = 0 To SPec.FanGridData.GridDPParas.Length - 1
            RowMargin += (TitleHeight + 5)
            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A504", "") '"工作点参数"
            AddSubsettedFont(RowTitle, 0, "")

            QP.SetFillColor(0.7, 0.8, 0.9)
            ' Splits the header 80/20. The title box is one unit narrower so a gap separates it
            ' from the tag box placed at 80 percent of the width.
            QP.DrawBox(ContentX, RowMargin, ContentLenth * 0.8 - 1, TitleHeight, 1)
            QP.DrawBox(ContentX + ContentLenth * 0.8, RowMargin, ContentLenth * 0.2, TitleHeight, 1) 'Added for draw Box of tag

            QP.SetTextSize(12)
            QP.SetTextAlign(0)
            QP.FitTextBox(ContentX, RowMargin, ContentLenth * 0.8, TitleHeight, RowTitle, 0)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A505", "") '"标签"
            ' Numbers tags from 1, so GridDPParas(0) is shown as tag 1.
            RowTitle = RowTitle & " " & (i + 1)
            AddSubsettedFont(RowTitle, 0, "")
            QP.SetTextAlign(1)
            ' Colours the tag text with entry i of LineColorSet, scaling each 0–255 component to
            ' 0–1. The octave table below uses the same index, so a point's tag and its table row
            ' share a colour.
            QP.SetTextColor(Class_Function.LineColorSet(i).R / 255, Class_Function.LineColorSet(i).G / 255, Class_Function.LineColorSet(i).B / 255)
            QP.FitTextBox(ContentX + ContentLenth * 0.8, RowMargin, ContentLenth * 0.2, TitleHeight, RowTitle, 0)
            ' Switches back to black so the following rows are not drawn in the tag colour.
            QP.SetTextColor(0, 0, 0)

            RowMargin += TitleHeight + 1

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A506", "") '"风量"
            RowName = "m³/h"
            RowValue = SPec.FanGridData.GridDPParas(i).AirFlow
            RowMargin = GridSPec_AddRow_TechPara(RowMargin, RowTitle, RowName, RowValue)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A507", "") '"静压"
            RowName = "Pa"
            RowValue = SPec.FanGridData.GridDPParas(i).StPressure
            RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A508", "") '"小时数"
            RowName = "Hour"
            RowValue = SPec.FanGridData.GridDPParas(i).Hours
            RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A509", "") '"功率"
            RowName = "W"
            RowValue = SPec.FanGridData.GridDPParas(i).PowerInput
            RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A510", "") '"转速"
            RowName = "rpm"
            RowValue = SPec.FanGridData.GridDPParas(i).Speed
            RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A511", "") '"电流"
            RowName = "A"
            RowValue = SPec.FanGridData.GridDPParas(i).Current
            RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A512", "") '"效率"
            RowName = "%"
            ' Writes both efficiencies into one row, separated by " | ", with a single "%" unit.
            RowValue = SPec.FanGridData.GridDPParas(i).Eff_S & " | " & SPec.FanGridData.GridDPParas(i).Eff_T
            RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A513", "") '"SFP参数"
            RowName = "- | kWs/m³"
            ' Pairs the class from SFPClassConv with the raw SFP value. The unit text mirrors this
            ' as "- | kWs/m³", so each half lines up with its unit.
            RowValue = Class_Function.SFPClassConv(SPec.FanGridData.GridDPParas(i).SFP) & " | " & SPec.FanGridData.GridDPParas(i).SFP
            RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A514", "") '"控制电压"
            RowName = "V"
            RowValue = SPec.FanGridData.GridDPParas(i).CtrlVoltage
            RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)

            RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A515", "") '"电耗"
            RowName = "kWh"
            RowValue = SPec.FanGridData.GridDPParas(i).EConsumption
            RowMargin = GridSPec_AddRow_TechPara(RowMargin + 1, RowTitle, RowName, RowValue)
        Next

        RowMargin += 20
        ' Breaks the page unless the performance header and the 200-tall airflow chart both fit
        ' above 800. At cursor 600, 600 + 15 + 200 = 815 exceeds 800, so a new page starts with
        ' the cursor back at 60.
        If RowMargin + TitleHeight + 200 > 800 Then
            QP.NewPage()
            RowMargin = 60
        End If


        RowTitle = Class_LanguageString.LangConv("Class_SpecPDF", "A516", "") '"末端性能图"
        AddSubsettedFont(RowTitle, 0, "")

        QP.SetFillColor(0.7, 0.8, 0.9)
        QP.DrawBox(ContentX, RowMargin, ContentLenth, TitleHeight, 1)
        QP.SetTextSize(12)
        QP.SetTextAlign(1)
        QP.FitTextBox(ContentX, RowMargin, ContentLenth, TitleHeight, RowTitle, 0)

        RowMargin += TitleHeight + 1


        QP.AddImageFromFile(SPec.Chart_Airflow, 0)
        ' Gives the airflow chart the full content width and 200 units of height. The next line
        ' moves down 205, leaving a 5-unit gap.
        QP.FitImage(ContentX, RowMargin, ContentLenth, 200, 1, 1, 0)
        RowMargin += 205

        ' Makes sure the 150-tall row holding the power and efficiency charts fits before 800.
        If RowMargin + 150 > 800 Then
            QP.NewPage()
            RowMargin = 60
        End If

        QP.AddImageFromFile(SPec.Chart_Power, 0)
        ' Splits the width in halves: the power chart sits at ContentX and the efficiency chart
        ' starts at ContentX + ContentLenth / 2.
        QP.FitImage(ContentX, RowMargin, ContentLenth / 2, 150, 1, 1, 0)
        QP.AddImageFromFile(SPec.Chart_Eff, 0)
        QP.FitImage(ContentX + ContentLenth / 2, RowMargin, ContentLenth / 2, 150, 1, 1, 0)
        RowMargin += 155

        ' Reserves space for the 100-tall octave chart, one header row and one row per working
        ' point. With 3 points that is 100 + 15 × 4 = 160 units.
        If RowMargin + 100 + TitleHeight * (SPec.FanGridData.GridDPParas.Length + 1) > 800 Then
            QP.NewPage()
            RowMargin = 60
        End If

        QP.AddImageFromFile(SPec.Chart_Octave, 0)
        QP.FitImage(ContentX, RowMargin, ContentLenth, 100, 1, 1, 0)

        Dim Octave() As String
        ' ReDim Octave(9) gives ten elements: the label column, eight octave bands and the overall
        ' LwA_In column.
        ReDim Octave(9)
        Octave(0) = "Working Point"
        Octave(1) = "63"
        Octave(2) = "125"
        Octave(3) = "250"
        Octave(4) = "500"
        Octave(5) = "1000"
        Octave(6) = "2000"
        Octave(7) = "4000"
        Octave(8) = "8000"
        Octave(9) = "LwA_In"

        Dim OctaveBoxWidth As Double
        Dim iCol As Integer

        ' Divides the width by ten to match the ten columns. Each box is drawn one unit narrower,
        ' leaving gaps between columns.
        OctaveBoxWidth = ContentLenth / 10
        ' Puts the table header one unit below the bottom of the 100-tall octave chart.
        RowMargin += 101

        For iCol = 0 To Octave.GetUpperBound(0)
            QP.SetFillColor(0.8, 0.8, 0.8)
            QP.DrawBox(ContentX + OctaveBoxWidth * iCol, RowMargin, OctaveBoxWidth - 1, TitleHeight, 1)
            AddSubsettedFont(Octave(iCol), 0, "")
            QP.SetTextSize(12)
            QP.SetTextAlign(1)
            QP.FitTextBox(ContentX + OctaveBoxWidth * iCol, RowMargin, OctaveBoxWidth - 1, TitleHeight, Octave(iCol), 0)
        Next

        ' Adds one table row per working point, in the same order and colours as the tagged
        ' parameter sections above.
        For j = 0 To SPec.FanGridData.GridDPParas.Length - 1

            RowMargin += TitleHeight + 1

            For iCol = 0 To Octave.GetUpperBound(0)
                QP.SetFillColor(0.9, 0.9, 0.9)
                QP.DrawBox(ContentX + OctaveBoxWidth * iCol, RowMargin, OctaveBoxWidth - 1, TitleHeight, 1)
            Next

            QP.SetTextSize(12)
            QP.SetTextAlign(1)
            QP.SetTextColor(Class_Function.LineColorSet(j).R / 255, Class_Function.LineColorSet(j).G / 255, Class_Function.LineColorSet(j).B / 255)

            ' Column 0 shows the point number j + 1, matching the tag numbering. The integer is
            ' passed where text is expected and converts implicitly.
            AddSubsettedFont(j + 1, 0, "")
            QP.FitTextBox(ContentX, RowMargin, OctaveBoxWidth - 1, TitleHeight, j + 1, 0)
            ' As with every title above, each band value goes to AddSubsettedFont first and is
            ' then fitted into its column. Column n sits at ContentX + OctaveBoxWidth × n.
            AddSubsettedFont(SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F63, 0, "")
            QP.FitTextBox(ContentX + OctaveBoxWidth * 1, RowMargin, OctaveBoxWidth - 1, TitleHeight, SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F63, 0)
            AddSubsettedFont(SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F125, 0, "")
            QP.FitTextBox(ContentX + OctaveBoxWidth * 2, RowMargin, OctaveBoxWidth - 1, TitleHeight, SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F125, 0)
            AddSubsettedFont(SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F250, 0, "")
            QP.FitTextBox(ContentX + OctaveBoxWidth * 3, RowMargin, OctaveBoxWidth - 1, TitleHeight, SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F250, 0)
            AddSubsettedFont(SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F500, 0, "")
            QP.FitTextBox(ContentX + OctaveBoxWidth * 4, RowMargin, OctaveBoxWidth - 1, TitleHeight, SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F500, 0)
            AddSubsettedFont(SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F1000, 0, "")
            QP.FitTextBox(ContentX + OctaveBoxWidth * 5, RowMargin, OctaveBoxWidth - 1, TitleHeight, SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F1000, 0)
            AddSubsettedFont(SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F2000, 0, "")
            QP.FitTextBox(ContentX + OctaveBoxWidth * 6, RowMargin, OctaveBoxWidth - 1, TitleHeight, SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F2000, 0)
            AddSubsettedFont(SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F4000, 0, "")
            QP.FitTextBox(ContentX + OctaveBoxWidth * 7, RowMargin, OctaveBoxWidth - 1, TitleHeight, SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F4000, 0)
            AddSubsettedFont(SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F8000, 0, "")
            QP.FitTextBox(ContentX + OctaveBoxWidth * 8, RowMargin, OctaveBoxWidth - 1, TitleHeight, SPec.FanGridData.GridDPParas(j).Octave_Lw_In.L_Octave.F8000, 0)
            AddSubsettedFont(SPec.FanGridData.GridDPParas(j).Octave_Lw_In.LA, 0, "")
            QP.FitTextBox(ContentX + OctaveBoxWidth * 9, RowMargin, OctaveBoxWidth - 1, TitleHeight, SPec.FanGridData.GridDPParas(j).Octave_Lw_In.LA, 0)

        Next

        ' Restores black after the last coloured row so the common content is not drawn in a
        ' working-point colour.
        QP.SetTextColor(0, 0, 0)


        ' Runs only after all grid-specific blocks, so the common content follows the octave
        ' table.
        GridSpec_AddCommonContent(SPec)

        ' --- Set the Document Information dictionary ---
        SetPDFInfo("FanGrid Selecting DataSheet")

        ' --- Close the document, and save it to a disk file ---
        FileName = Application.StartupPath + "\SPecPDF\Grid" & SPec.FanGridData.FanCount & "_" + SPec.FanGridData.FanName & SPec.FanGridData.GridDPParas(0).AirFlow & "m3h_" & SPec.FanGridData.GridDPParas(0).StPressure & "Pa_" & g_language & ".pdf"

        ' Creates the SPecPDF folder when it is missing and leaves an existing one alone. The file
        ' name is built from FanCount, FanName, the first point's AirFlow and StPressure, and
        ' g_language. For example, 4, "F", 5000 and 300 give Grid4_F5000m3h_300Pa_<language>.pdf,
        ' with no separator between FanName and the airflow. GridDPParas must therefore hold at
        ' least one point.
        System.IO.Directory.CreateDirectory(Application.StartupPath + "\SPecPDF\")

        Try
            ' Removes any earlier file with the same name first. Only IOException is swallowed, so
            ' other exceptions still propagate. File.Delete does not throw for a file that does
            ' not exist.
            File.Delete(FileName)
        Catch ex As IOException
        End Try

        Dim SaveFileNameResult As Integer
        SaveFileNameResult = QP.SaveToFile(FileName)

        ' A save result of 1 opens the saved PDF in the system's default viewer. Any other result
        ' shows the localized message instead.
        If SaveFileNameResult = 1 Then
            ' --- Start the default viewer program to open the PDF file ---
            System.Diagnostics.Process.Start(FileName)
        Else
            MsgBox(Class_LanguageString.LangConv("Class_SPecPDF", "0261", ""))
        End If

        ' Returns the built path even when the save failed, so callers cannot tell success from
        ' the return value alone.
        Return FileName
    End Function


End Class
