' Finishes the grid calculation and supports its inputs, export and list layout. When the
' background calculation completes, the handler checks the result text and sorts the product list
' and its grid results together by the chosen criterion. It then stores that order in the _Org
' fields and raises the apply-filter click. The radio and Leave handlers keep the air density,
' altitude and suction temperature boxes consistent, deriving density from altitude and
' temperature with one shared formula. The export handler writes the logo, four charts and the
' layout panel to temporary image files and passes their paths with the selected result to
' Class_SPecPDF. The column setup routines create the columns whose indexes SetUI later relabels,
' so they must run before it.
Option Strict Off
Option Explicit On


Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Form_FanGrid
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' The cursor and progress controls are reset before the result check, so they are restored
    ''' even when the method returns early on an error message.
    ''' </summary>
    Private Sub BGW_GridCalc_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW_GridCalc.RunWorkerCompleted
        Me.Cursor = Cursors.Default
        Label_GridCalcProgress.Visible = False
        ProgressBar_GridCalc.Visible = False

        '计算出错时，报出错信息，
        If (e.Result.ToString <> "OK") Then
            MsgBox(e.Result.ToString)
            Return
        End If

        ' m_FanList and m_ResultFans must stay index-aligned. Every swap below moves a product and
        ' its GridOutput together, so index k in both arrays always describes the same candidate.
        ' The export relies on this when it reads m_ResultFans(m_CurrentShowIndex).
        Dim isSwapped As Boolean
        Dim Temp_Base As Class_MZProduct.ProductBaseData
        Dim Temp_GridOutput As GridOutput
        ' Index -1 (nothing selected) falls back to the power order. Indexes 0, 1 and 2 follow the
        ' item order that SetUI adds to the combo box, so reordering those items changes which key
        ' each case uses.
        Select Case ComboBox_SortOption.SelectedIndex
            Case -1, 0
                ' Ascending bubble sort with an early exit. Example with powers [5,3,4]: pass 1
                ' swaps 5 and 3, then 5 and 4, giving [3,4,5]; pass 2 makes no swap and the loop
                ' exits. With zero or one element the outer range is empty and nothing happens.
                For i As Integer = 1 To m_FanList.Length - 1
                    isSwapped = False

                    ' After pass i the largest i values already sit at the end, so each inner pass
                    ' stops i places earlier. The bound comes from m_FanList, so m_ResultFans
                    ' needs at least as many entries.
                    For j As Integer = 0 To m_FanList.Length - 1 - i
                        ' The strict greater-than leaves equal keys in their existing order, so
                        ' candidates with the same total power keep the order the calculation
                        ' produced.
                        If (m_ResultFans(j).TotalPower > m_ResultFans(j + 1).TotalPower) Then
                            '交换产品
                            Temp_Base = m_FanList(j)
                            m_FanList(j) = m_FanList(j + 1)
                            m_FanList(j + 1) = Temp_Base

                            '交换GridOutput
                            Temp_GridOutput = m_ResultFans(j)
                            m_ResultFans(j) = m_ResultFans(j + 1)
                            m_ResultFans(j + 1) = Temp_GridOutput

                            isSwapped = True
                        End If
                    Next

                    ' A pass without a swap means the array is already ordered, so the remaining
                    ' passes are skipped.
                    If Not (isSwapped) Then
                        Exit For
                    End If
                Next
            Case 1     '风机数排序

                ' Same pass structure as the power sort, with only the compared key changed. A
                ' change to the loop logic has to be repeated in all three branches.
                For i As Integer = 1 To m_FanList.Length - 1
                    isSwapped = False

                    For j As Integer = 0 To m_FanList.Length - 1 - i
                        If (m_ResultFans(j).FanCount > m_ResultFans(j + 1).FanCount) Then
                            '交换产品
                            Temp_Base = m_FanList(j)
                            m_FanList(j) = m_FanList(j + 1)
                            m_FanList(j + 1) = Temp_Base

                            '交换GridOutput
                            Temp_GridOutput = m_ResultFans(j)
                            m_ResultFans(j) = m_ResultFans(j + 1)
                            m_ResultFans(j + 1) = Temp_GridOutput

                            isSwapped = True
                        End If
                    Next

                    If Not (isSwapped) Then
                        Exit For
                    End If
                Next
            Case 2    '面积大小排序
                For i As Integer = 1 To m_FanList.Length - 1
                    isSwapped = False

                    For j As Integer = 0 To m_FanList.Length - 1 - i
                        If (m_ResultFans(j).TotalInstallSpaceArea > m_ResultFans(j + 1).TotalInstallSpaceArea) Then
                            '交换产品
                            Temp_Base = m_FanList(j)
                            m_FanList(j) = m_FanList(j + 1)
                            m_FanList(j + 1) = Temp_Base

                            '交换GridOutput
                            Temp_GridOutput = m_ResultFans(j)
                            m_ResultFans(j) = m_ResultFans(j + 1)
                            m_ResultFans(j + 1) = Temp_GridOutput

                            isSwapped = True
                        End If
                    Next

                    If Not (isSwapped) Then
                        Exit For
                    End If
                Next
        End Select

        '设定过滤器
        m_Fanlist_Org = m_FanList
        m_ResultFans_Org = m_ResultFans

        DPSetEnabled(False)
        FilterSetEnabled(True)

        ' This is the same caption SetUI chooses when TextBox_Redundant is disabled, so
        ' relabelling after a language change shows the post-calculation caption.
        Button_Start.Text = LangConv("Form_FanGrid", "2460", "")

        ' PerformClick raises the apply-filter Click handler at once, after the _Org fields
        ' already hold the sorted order.
        Button_ApplyFilter.PerformClick()

    End Sub

    ''' <summary>
    ''' These defaults agree with the density formula used elsewhere: 20 degrees and altitude 0 give
    ''' 1.2 × 293.15/293.15 × 1 = 1.20.
    ''' </summary>
    Private Sub RadioButton_StandardDensity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_StandardDensity.CheckedChanged
        If RadioButton_StandardDensity.Checked Then
            TextBox_AirDensity.Text = "1.20"
            TextBox_Altitude.Text = "0"
            TextBox_suctionT.Text = "20"

            ' All three boxes are locked because standard conditions fix every value.
            TextBox_AirDensity.Enabled = False
            TextBox_Altitude.Enabled = False
            TextBox_suctionT.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this button gains its check and when it loses it. The Else
    ''' branch handles losing the check.
    ''' </summary>
    Private Sub RadioButton_AirDensity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SpecificDensity.CheckedChanged
        If RadioButton_SpecificDensity.Checked Then

            Dim AirDensity_Standard, Var_Altitude, AirDensity_sum As Double
            AirDensity_Standard = 1.2

            Dim Var_temperature As Double = Val(TextBox_suctionT.Text)
            Var_Altitude = Val(TextBox_Altitude.Text)

            AirDensity_sum = Math.Round(AirDensity_Standard * (293.15 / (273.15 + Var_temperature)) * _
                                        (1 - (Var_Altitude / 10000)), 2)

            ' In this mode density is typed directly, so only the density box is editable and
            ' altitude and temperature are locked.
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
    ''' In this mode density is derived from altitude and suction temperature, which become editable
    ''' while the density box is locked.
    ''' </summary>
    Private Sub RadioButton_Altitude_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Altitude.CheckedChanged
        If RadioButton_Altitude.Checked Then

            Dim AirDensity_Standard, Var_Altitude, AirDensity_sum As Double
            AirDensity_Standard = 1.2
            Dim Var_temperature As Double
            Var_temperature = Val(TextBox_suctionT.Text)
            Var_Altitude = Val(TextBox_Altitude.Text)

            ' Density = 1.2 × 293.15/(273.15 + T) × (1 − H/10000), rounded to two decimals.
            ' Example: T = 20 and H = 1000 give 1.2 × 1 × 0.9 = 1.08; T = 40 and H = 0 give 1.2 ×
            ' 0.93613 = 1.12336, shown as "1.12".
            AirDensity_sum = Math.Round(AirDensity_Standard * (293.15 / (273.15 + Var_temperature)) * _
                                        (1 - (Var_Altitude / 10000)), 2)
            TextBox_AirDensity.Text = Format(AirDensity_sum, "0.00")

            TextBox_AirDensity.Enabled = False
            TextBox_Altitude.Enabled = True
            TextBox_suctionT.Enabled = True
        Else
            ' Losing the check switches the editable boxes back to the density-only arrangement.
            TextBox_AirDensity.Enabled = True
            TextBox_Altitude.Enabled = False
            TextBox_suctionT.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shared by the altitude and temperature boxes, so each Leave checks both boxes in a fixed
    ''' order. Only the first failed rule is corrected, with a message. Density is recomputed only
    ''' when every rule passes, so after a correction the density text is stale until the next
    ''' Leave.
    ''' </summary>
    Private Sub TextBox_Altitude_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_suctionT.Leave, TextBox_Altitude.Leave
        ' Val returns 0 for text without a leading number, so non-numeric altitude passes as 0
        ' rather than counting as empty.
        If TextBox_Altitude.Text.Trim = "" Then
            MsgBox("Input can not be null")

            TextBox_Altitude.Text = "0"
        ElseIf Val(TextBox_Altitude.Text) < 0 Then
            MsgBox("Input undersized 0")

            TextBox_Altitude.Text = "0"
        ElseIf Val(TextBox_Altitude.Text) > 4000 Then
            MsgBox("Input oversized 4000")

            TextBox_Altitude.Text = "4000"
        ElseIf TextBox_suctionT.Text.Trim = "" Then
            MsgBox("Input can not be null")

            TextBox_suctionT.Text = "20"
        ElseIf Val(TextBox_suctionT.Text) < -20 Then
            MsgBox("Input undersized -20")

            TextBox_suctionT.Text = "-20"
        ElseIf Val(TextBox_suctionT.Text) > 60 Then
            MsgBox("Input oversized 60")

            TextBox_suctionT.Text = "60"
        Else
            Dim AirDensity_Standard, AirDensity_sum As Double
            AirDensity_Standard = 1.2
            Dim Var_temperature, Var_Altitude As Integer
            ' CInt rounds half to even, so a temperature of 20.5 becomes 20 and 21.5 becomes 22
            ' before the formula uses it.
            Var_temperature = CInt(Val(TextBox_suctionT.Text))
            Var_Altitude = CInt(Val(TextBox_Altitude.Text))

            ' Altitude is an Integer here, but / always yields a Double, so 4000/10000 gives the
            ' factor 0.6 rather than truncating to 0.
            AirDensity_sum = Math.Round(AirDensity_Standard * (293.15 / (273.15 + Var_temperature)) * _
                                        (1 - (Var_Altitude / 10000)), 2)
            TextBox_AirDensity.Text = Format(AirDensity_sum, "0.00")
        End If

    End Sub

    ''' <summary>
    ''' Keeps the typed density within 0.78 to 1.6. An empty box resets to the standard 1.20.
    ''' </summary>
    Private Sub TextBox_AirDensity_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_AirDensity.Leave
        If TextBox_AirDensity.Text.Trim = "" Then
            MsgBox("Input can not be null")

            TextBox_AirDensity.Text = "1.20"
        ElseIf Val(TextBox_AirDensity.Text) < 0.78 Then
            MsgBox("Input undersized 0.78")

            TextBox_AirDensity.Text = "0.78"
        ElseIf Val(TextBox_AirDensity.Text) > 1.6 Then
            MsgBox("Input oversized 1.6")

            TextBox_AirDensity.Text = "1.6"
        End If
    End Sub

    ''' <summary>
    ''' Builds the export structure from the currently shown result and generates the PDF through
    ''' Class_SPecPDF.
    ''' </summary>
    Private Sub Button_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Export.Click
        Dim df As Class_SPecPDF = Nothing
        Dim gridExport As Class_SPecPDF.FanGridExport = Nothing
        Dim str As String = ""
        Dim FanPicture As String = ""

        ' A negative index means no result is shown, so there is nothing to export.
        If m_CurrentShowIndex < 0 Then
            Return
        End If

        With gridExport
            .FanData = Me.m_CurrentFanData
            str = Me.m_CurrentFanData.ProductInfo.ProductTypeName
            .Title = LangConv("FanGrid", "2484", "")

            ' The random eight-character suffix gives each export its own file names. No extension
            ' is appended, so the stored path is exactly the file that was written.
            .Logo = IO.Path.Combine(Application.StartupPath, "temp", "MZlogo" & RandomStr(8))
            ' Both this save and the chart saves write into the temp folder under the startup
            ' path. Neither call creates that folder, so it must already exist.
            My.Resources.NewMZLogo.Save(.Logo, System.Drawing.Imaging.ImageFormat.Png)

            .Chart_Airflow = Application.StartupPath & "\temp\Airflow" & RandomStr(8)
            ' Charts are saved as EMF (vector) while the logo is PNG. The export receives only the
            ' paths, not the format.
            Me.Chart_Airflow.SaveImage(.Chart_Airflow, ChartImageFormat.Emf)

            .Chart_Power = Application.StartupPath & "\temp\Power" & RandomStr(8)
            Me.Chart_Power.SaveImage(.Chart_Power, ChartImageFormat.Emf)

            .Chart_Eff = Application.StartupPath & "\temp\Eff" & RandomStr(8)
            ' The efficiency image comes from Chart_Eff_S, although the field it fills is named
            ' Chart_Eff.
            Me.Chart_Eff_S.SaveImage(.Chart_Eff, ChartImageFormat.Emf)

            .Chart_Octave = Application.StartupPath & "\temp\Octave" & RandomStr(8)
            Me.Chart_Octave.SaveImage(.Chart_Octave, ChartImageFormat.Emf)

            .Chart_Layout = IO.Path.Combine(Application.StartupPath, "temp", "LayOut" & RandomStr(8))
            SavePanelAsPic(Me.Panel_Illust, .Chart_Layout)

            ' The stamp combines the form's ProductVersion with the time formatted as year, month,
            ' day, then 24-hour hours and minutes.
            .ExportMark = "Exported from NortaVo Fan Selector V" & Me.ProductVersion & " " & Format(Now, "yyyyMMdd HH:mm")

            ' Each footer holds two localized lines joined by a line feed.
            .Footer1 = LangConv("Class_SPecPDF", "0263", "") & vbLf & LangConv("Class_SPecPDF", "0264", "")
            .Footer2 = LangConv("Class_SPecPDF", "0265", "") & vbLf & LangConv("Class_SPecPDF", "0266", "")
            .Footer3 = LangConv("Class_SPecPDF", "0267", "") & vbLf & LangConv("Class_SPecPDF", "0268", "")



            ' Because the sort swaps both arrays together, this index selects the grid result that
            ' belongs to m_CurrentFanData's product row.
            .FanGridData = Me.m_ResultFans(Me.m_CurrentShowIndex)
        End With


        ' The constructor receives the same FanData placed in the structure, and generation then
        ' reads everything else from gridExport.
        df = New Class_SPecPDF(gridExport.FanData, "", "", "")
        df.GridSpec_GeneratePDF(gridExport)
    End Sub


    ''' <summary>
    ''' FillWeight sets relative widths only for columns in fill mode. There, weights 1, 2, 2 and 3
    ''' give shares of 1/8, 2/8, 2/8 and 3/8 of the width.
    ''' </summary>
    Private Sub SetDPConditionColumns()
        With DGV_DPSet
            .Columns(0).FillWeight = 1
            .Columns(1).FillWeight = 2
            .Columns(2).FillWeight = 2
            .Columns(3).FillWeight = 3
            ' Adds five numbered rows. Nothing clears existing rows first, so calling this again
            ' appends five more.
            .Rows.Add("1")
            .Rows.Add("2")
            .Rows.Add("3")
            .Rows.Add("4")
            .Rows.Add("5")
        End With
    End Sub

    ''' <summary>
    ''' Relabels existing controls by index with localized text. DGV_DPSet needs at least four
    ''' columns, ListView_Result twelve and ListView_DPPara thirteen, so the column setup routines
    ''' must already have run.
    ''' </summary>
    Public Sub SetUI()
        'Form
        Me.Text = LangConv("Form_FanGrid", "2450", "")

        'Labels
        Label_Result.Text = LangConv("Form_FanGrid", "2451", "")
        Label_DPPara.Text = LangConv("Form_FanGrid", "2452", "")
        Label_DPSet.Text = LangConv("Form_FanGrid", "2453", "")

        'Design Point Set Datagrid
        DGV_DPSet.Columns(0).HeaderText = LangConv("Form_FanGrid", "2400", "")
        DGV_DPSet.Columns(1).HeaderText = LangConv("Form_FanGrid", "2401", "")
        DGV_DPSet.Columns(2).HeaderText = LangConv("Form_FanGrid", "2402", "")
        DGV_DPSet.Columns(3).HeaderText = LangConv("Form_FanGrid", "2403", "")
        DGV_DPSet.Columns(3).ToolTipText = LangConv("Form_FanGrid", "2404", "")


        'Density
        GroupBox_density.Text = LangConv("Main", "0164", "")
        RadioButton_SpecificDensity.Text = LangConv("Main", "0165", "")
        RadioButton_Altitude.Text = LangConv("Main", "0166", "")
        RadioButton_StandardDensity.Text = LangConv("Main", "0167", "")

        'Constraint area.
        Label_Redundant.Text = LangConv("Form_FanGrid", "2454", "")
        Label_Fixed.Text = LangConv("Form_FanGrid", "2455", "")
        CheckBox_SpaceLimit.Text = LangConv("Form_FanGrid", "2456", "")

        Label_MinCD.Text = LangConv("Form_FanGrid", "2467", "")
        Label_XDiameter.Text = LangConv("Form_FanGrid", "2468", "")

        ToolTip_Hint.SetToolTip(Button_DPSave, LangConv("Form_FanGrid", "2457", ""))
        ToolTip_Hint.SetToolTip(Button_DPLoad, LangConv("Form_FanGrid", "2458", ""))
        ' The caption depends on whether TextBox_Redundant is enabled, matching the caption set
        ' after a completed calculation.
        If TextBox_Redundant.Enabled = True Then
            Button_Start.Text = LangConv("Form_FanGrid", "2459", "")
        Else
            Button_Start.Text = LangConv("Form_FanGrid", "2460", "")
        End If


        Label_SortOption.Text = LangConv("Form_FanGrid", "2480", "")

        'Sort Option
        ComboBox_SortOption.Items.Clear()
        ComboBox_SortOption.Items.AddRange(
            New Object() {LangConv("Form_FanGrid", "2481", ""),
                          LangConv("Form_FanGrid", "2482", ""),
                          LangConv("Form_FanGrid", "2483", "")})
        ComboBox_SortOption.SelectedIndex = 0


        GroupBox_Filter.Text = LangConv("Form_FanGrid", "2461", "")
        Label_Model.Text = LangConv("Form_FanGrid", "2462", "")
        Label_FanCount.Text = LangConv("Form_FanGrid", "2463", "")
        CheckBox_SizeGroup.Text = LangConv("Form_FanGrid", "2486", "")

        Button_ApplyFilter.Text = LangConv("Form_FanGrid", "2464", "")
        Button_FilterReset.Text = LangConv("Form_FanGrid", "2465", "")

        Button_Export.Text = LangConv("Form_FanGrid", "2487", "")

        Label_Illust.Text = LangConv("Form_FanGrid", "2466", "")


        'ResultList
        With ListView_Result
            ' Only columns 0 to 11 are relabelled. SetResultColumns creates sixteen, so columns 12
            ' to 15 keep the text they were created with.
            .Columns(0).Text = LangConv("Form_FanGrid", "2410", "")
            .Columns(1).Text = LangConv("Form_FanGrid", "2411", "")
            .Columns(2).Text = LangConv("Form_FanGrid", "2412", "")
            .Columns(3).Text = LangConv("Form_FanGrid", "2413", "")
            .Columns(4).Text = LangConv("Form_FanGrid", "2414", "")
            .Columns(5).Text = LangConv("Form_FanGrid", "2415", "")
            .Columns(6).Text = LangConv("Form_FanGrid", "2416", "")
            .Columns(7).Text = LangConv("Form_FanGrid", "2417", "")
            .Columns(8).Text = LangConv("Form_FanGrid", "2418", "")
            .Columns(9).Text = LangConv("Form_FanGrid", "2419", "")
            .Columns(10).Text = LangConv("Form_FanGrid", "2420", "")
            .Columns(11).Text = LangConv("Form_FanGrid", "2421", "")

            ' HeaderSize fits each column to its new header text, replacing the earlier widths.
            .AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            .Refresh()
        End With

        'DPParaList
        With ListView_DPPara
            ' The keys with an A suffix sit at indexes 4 and 10, matching the creation order in
            ' SetDPParasColumns. Both lists must change together.
            .Columns(0).Text = LangConv("Form_FanGrid", "2430", "")
            .Columns(1).Text = LangConv("Form_FanGrid", "2431", "")
            .Columns(2).Text = LangConv("Form_FanGrid", "2432", "")
            .Columns(3).Text = LangConv("Form_FanGrid", "2433", "")
            .Columns(4).Text = LangConv("Form_FanGrid", "2433A", "")
            .Columns(5).Text = LangConv("Form_FanGrid", "2434", "")
            .Columns(6).Text = LangConv("Form_FanGrid", "2435", "")
            .Columns(7).Text = LangConv("Form_FanGrid", "2436", "")
            .Columns(8).Text = LangConv("Form_FanGrid", "2437", "")
            .Columns(9).Text = LangConv("Form_FanGrid", "2438", "")
            .Columns(10).Text = LangConv("Form_FanGrid", "2438A", "")
            .Columns(11).Text = LangConv("Form_FanGrid", "2439", "")
            .Columns(12).Text = LangConv("Form_FanGrid", "2440", "")

            .AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            .Refresh()
        End With

    End Sub


    ''' <summary>
    ''' Creates sixteen result columns with keys 2410 to 2425 in a fixed order that SetUI's indexes
    ''' depend on.
    ''' </summary>
    Private Sub SetResultColumns()
        ListView_Result.View = View.Details
        ListView_Result.GridLines = True

        ' Clearing first means repeated calls rebuild the columns instead of appending duplicates.
        ListView_Result.Columns.Clear()
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2410", ""), 40, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2411", ""), 140, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2412", ""), 60, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2413", ""), 100, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2414", ""), 40, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2415", ""), 140, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2416", ""), 60, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2417", ""), 100, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2418", ""), 40, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2419", ""), 140, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2420", ""), 140, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2421", ""), 140, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2422", ""), 140, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2423", ""), 140, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2424", ""), 140, HorizontalAlignment.Center)
        ListView_Result.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2425", ""), 140, HorizontalAlignment.Center)

        ' Resizing to the headers replaces the pixel widths passed to Add, so those widths apply
        ' only until this call.
        ListView_Result.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_Result.Refresh()
    End Sub


    ''' <summary>
    ''' Creates the thirteen design-point parameter columns, in the same key order that SetUI
    ''' relabels by index.
    ''' </summary>
    Private Sub SetDPParasColumns()
        ListView_DPPara.View = View.Details
        ListView_DPPara.GridLines = True

        ListView_DPPara.Columns.Clear()
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2430", ""), 40, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2431", ""), 40, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2432", ""), 140, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2433", ""), 60, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2433A", ""), 60, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2434", ""), 100, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2435", ""), 90, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2436", ""), 60, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2437", ""), 60, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2438", ""), 70, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2438A", ""), 70, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2439", ""), 70, HorizontalAlignment.Center)
        ListView_DPPara.Columns.Add(Class_LanguageString.LangConv("Form_FanGrid", "2440", ""), 70, HorizontalAlignment.Center)

        ' As with the result list, header-based resizing overrides the widths given to each Add
        ' call.
        ListView_DPPara.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_DPPara.Refresh()
    End Sub

End Class
