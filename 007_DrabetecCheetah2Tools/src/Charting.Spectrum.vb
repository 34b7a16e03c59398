' Styles a ZedGraph pane for octave-band sound spectrum charts and fills it with bar or line
' series taken from a fan's spectra. The chart options, either the override or the fan's own, are
' stored in the shared _ChartOptions field and drive every styling and series decision that
' follows. The X axis is a text axis with eight octave labels and an optional ninth "Overall"
' label, and each plotted dB array is sized to match. Vector charts draw one series per sound type
' in a single unit; other charts draw, for each spectrum in a collection, one series per requested
' unit.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports ZedGraph

Partial Public Class Charting

#Region "Declarations"
#End Region

#Region "Local Functions"

#Region "Drawing"
  ''' <summary>
  ''' The Y axis title, curves, bars and SKU or Y2 labels are all added to Pane here, and nothing is
  ''' cleared first. Calling it twice on the same pane therefore stacks a second set of series.
  ''' </summary>
  Private Shared Sub DrawSpectrumPane(ByVal Pane As ZedGraph.GraphPane, ByVal Type As Constants.ChartType, ByVal Fan As Fan, Optional ByVal SoundType As Constants.SoundType = Constants.SoundType.None, Optional ByVal SoundUnit As Constants.SoundUnit = Constants.SoundUnit.None, Optional ByVal OverrideChartOptions As ChartOptions = Nothing, Optional ByVal Spectrum As SoundSpectrum = Nothing)
    Dim FontSpec As New FontSpec
    Dim FontBorder As LineBase
    Dim FontFill As Fill
    ' Assigning the shared field means any shared member that reads _ChartOptions later sees these
    ' options. When no override is given, Fan must not be Nothing, and Fan is dereferenced further
    ' down in every path anyway.
    _ChartOptions = If(OverrideChartOptions Is Nothing, Fan.ChartOptions, OverrideChartOptions)

    ' One template FontSpec is cloned for every text element, so later per-element changes such as
    ' angle or colour stay independent.
    FontSpec.Family = _ChartOptions.Font
    FontSpec.Size = _ChartOptions.FontSize
    FontSpec.IsBold = False
    ' Border and Fill are the template's own objects, so hiding them here carries into every clone
    ' made below.
    FontBorder = FontSpec.Border
    FontFill = FontSpec.Fill
    FontBorder.IsVisible = False
    FontFill.Type = FillType.None

    With Pane
      .XAxis.Scale.FontSpec = FontSpec.Clone
      .XAxis.Title.FontSpec = FontSpec.Clone
      .YAxis.Title.FontSpec = FontSpec.Clone
      .YAxis.Scale.FontSpec = FontSpec.Clone
      .XAxis.MajorGrid.IsVisible = True
      .YAxis.MajorGrid.IsVisible = True

      .XAxis.MinorGrid.IsVisible = _ChartOptions.ShowMinorGrid
      .YAxis.MinorGrid.IsVisible = _ChartOptions.ShowMinorGrid

      ' Angles are set on the Y clones only, so the X axis text keeps the template's orientation.
      .YAxis.Scale.FontSpec.Angle = 90
      .YAxis.Title.FontSpec.Angle = 180
      .XAxis.Color = _ChartOptions.ColorXAxis
      .YAxis.Color = _ChartOptions.ColorYAxis
      .Y2Axis.Color = _ChartOptions.ColorY2Axis
      .XAxis.Scale.FontSpec.FontColor = _ChartOptions.ColorXAxisFont
      .XAxis.Title.FontSpec.FontColor = _ChartOptions.ColorXAxisFont
      .YAxis.Scale.FontSpec.FontColor = _ChartOptions.ColorYAxisFont
      .YAxis.Title.FontSpec.FontColor = _ChartOptions.ColorYAxisFont
      .Y2Axis.Scale.FontSpec.FontColor = _ChartOptions.ColorY2AxisFont
      .Y2Axis.Title.FontSpec.FontColor = _ChartOptions.ColorY2AxisFont
      .Chart.Border.Color = _ChartOptions.ColorAxisBorder
      .XAxis.MajorGrid.Color = _ChartOptions.ColorXAxisMajorGrid
      .YAxis.MajorGrid.Color = _ChartOptions.ColorYAxisMajorGrid
      .Y2Axis.MajorGrid.Color = _ChartOptions.ColorY2AxisMajorGrid
      .XAxis.MajorTic.Color = _ChartOptions.ColorXAxisMajorTic
      .YAxis.MajorTic.Color = _ChartOptions.ColorYAxisMajorTic
      .Y2Axis.MajorTic.Color = _ChartOptions.ColorY2AxisMajorTic
      .XAxis.MinorTic.Color = _ChartOptions.ColorXAxisMinorTic
      .YAxis.MinorTic.Color = _ChartOptions.ColorYAxisMinorTic
      .Y2Axis.MinorTic.Color = _ChartOptions.ColorY2AxisMinorTic

      ' Dash settings go on the X and Y major grids only; minor grids and the Y2 grid keep
      ' ZedGraph's defaults.
      .XAxis.MajorGrid.DashOff = _ChartOptions.DashOffGrid
      .XAxis.MajorGrid.DashOn = _ChartOptions.DashOnGrid
      .YAxis.MajorGrid.DashOff = _ChartOptions.DashOffGrid
      .YAxis.MajorGrid.DashOn = _ChartOptions.DashOnGrid

      .Border.IsVisible = False
      ' One option scales both fonts and pen widths with the pane size, so text and lines grow
      ' together.
      .IsFontsScaled = _ChartOptions.ScaleChart
      .IsPenWidthScaled = _ChartOptions.ScaleChart

      .Legend.IsVisible = _ChartOptions.ShowLegendKeys
      .Legend.IsShowLegendSymbols = _ChartOptions.ShowLegendKeys
      .Legend.FontSpec = FontSpec.Clone
      .Legend.Border.IsVisible = False
      .Legend.Position = LegendPos.TopFlushLeft
      .Legend.Fill.Type = FillType.None

      ' Only the Tag is written here; nothing in this method reads it back.
      .Tag = Type

      Pane.YAxis.MinSpace = _ChartOptions.MinSpace
      Pane.Y2Axis.MinSpace = _ChartOptions.MinSpaceRight

      Pane.YAxis.Title.IsVisible = True

      ' On a text axis each dB value is placed at the label with the same ordinal. Index 0 is
      ' 63Hz, index 7 is 8kHz, and index 8 is the overall value when present.
      .XAxis.Scale.TextLabels = New String() {"63Hz", "125Hz", "250Hz", "500Hz", "1kHz", "2kHz", "4kHz", "8kHz"}

      ' Add in overall if applicable *******************************************************
      Dim OverallColor As Color

      If _ChartOptions.ShowOverallSoundSpectrum Then
        ' The label array grows to nine entries only when the overall option is on. Every dB array
        ' below gets the same extra element under the same condition, so labels and values stay
        ' aligned.
        Array.Resize(.XAxis.Scale.TextLabels, .XAxis.Scale.TextLabels.Length + 1)
        .XAxis.Scale.TextLabels(.XAxis.Scale.TextLabels.Length - 1) = "Overall"
      End If

      .XAxis.Type = ZedGraph.AxisType.Text

      ' Vector charts use the single SoundUnit argument for every series and take their types from
      ' CustomSpectrumTypeList.
      If _ChartOptions.ChartType = Constants.ChartType.SoundVectorBar OrElse _
         _ChartOptions.ChartType = Constants.ChartType.SoundVector Then
        Pane.YAxis.Title.Text = SoundUnitToString(SoundUnit, Nothing)
        For i As Integer = 0 To _ChartOptions.CustomSpectrumTypeList.Count - 1
          Dim curveSymbol As ZedGraph.SymbolType = ZedGraph.SymbolType.Default
          ' The symbol list is indexed like the type list, so when present it needs at least as
          ' many entries. Symbol values other than the three matched keep ZedGraph's default
          ' symbol.
          If _ChartOptions.CustomSpectrumSymbolList IsNot Nothing Then
            Select Case _ChartOptions.CustomSpectrumSymbolList(i)
              Case Constants.SymbolType.Circle
                curveSymbol = ZedGraph.SymbolType.Circle
              Case Constants.SymbolType.Square
                curveSymbol = ZedGraph.SymbolType.Square
              Case Constants.SymbolType.Triangle
                curveSymbol = ZedGraph.SymbolType.Triangle
            End Select
          End If

          SoundType = _ChartOptions.CustomSpectrumTypeList(i)

          ' Colours fall back when the list is too short. For example, with two colours and i = 2,
          ' Count - 1 = 1 is less than 2, so GenerateRandomColor(Color.Gray) supplies the colour.
          OverallColor = If(_ChartOptions.CustomSpectrumColors.Count - 1 < i, GenerateRandomColor(Color.Gray), _ChartOptions.CustomSpectrumColors(i))

          Select Case SoundType
            Case Constants.SoundType.Inlet
              Spectrum = Fan.InletSpectrum
            Case Constants.SoundType.Outlet
              Spectrum = Fan.OutletSpectrum
            Case Constants.SoundType.Breakout
              Spectrum = Fan.BreakoutSpectrum
          End Select

          If Spectrum IsNot Nothing Then
            ' The spectrum is converted to SoundUnit with zero distance values and directivity Q1.
            ' Its dB array is then resized and clamped directly on the returned object.
            Dim workingSpectrum As SoundSpectrum = Spectrum.CalculateSpectrum(SoundUnit, 0, 0, Constants.DistanceUnit.duNone, SoundSpectrum.eDirectivityConstant.Q1, 0)

            If _ChartOptions.ShowOverallSoundSpectrum Then
              Array.Resize(workingSpectrum.dB, workingSpectrum.dB.Length + 1)
              workingSpectrum.dB(workingSpectrum.dB.Length - 1) = workingSpectrum.Overall
            End If

            ' Negative levels, for example -3.2 dB, are plotted as 0, and this includes the
            ' appended overall value.
            For j As Integer = 0 To workingSpectrum.dB.Length - 1
              If workingSpectrum.dB(j) < 0 Then
                workingSpectrum.dB(j) = 0
              End If
            Next

            If _ChartOptions.ChartType = Constants.ChartType.SoundVectorBar Then
              ' The legend text is the spectrum's description, or the sound type's enum name when
              ' the description is empty.
              Dim bar As BarItem = .AddBar(If(String.IsNullOrEmpty(Spectrum.Description), SoundType.ToString, Spectrum.Description), Nothing, workingSpectrum.dB, OverallColor)
              bar.Bar.Fill.Type = FillType.Solid
            Else
              Dim curve As LineItem = .AddCurve(If(String.IsNullOrEmpty(Spectrum.Description), SoundType.ToString, Spectrum.Description), Nothing, workingSpectrum.dB, OverallColor, curveSymbol)
              curve.Line.IsAntiAlias = True

              If _ChartOptions.ShowSKULabels AndAlso Not String.IsNullOrEmpty(Fan.SKU) Then
                ' The SKU label sits at X = 0 and at the first band's level, anchored bottom-left
                ' so it rises above that point.
                Dim text As New TextObj(Fan.SKU, 0, workingSpectrum.dB(0), CoordType.AxisXYScale, AlignH.Left, AlignV.Bottom)
                text.ZOrder = ZOrder.A_InFront
                ' A positive border width draws a white box with a solid antialiased border padded
                ' by BorderPadding. Zero or less hides both fill and border.
                text.FontSpec.Border.Width = _ChartOptions.LabelBorderWidth
                If text.FontSpec.Border.Width > 0 Then
                  text.FontSpec.Fill = New Fill(System.Drawing.Color.White)
                  text.FontSpec.Border.Style = Drawing2D.DashStyle.Solid
                  text.FontSpec.Border.IsAntiAlias = True
                  text.FontSpec.Border.InflateFactor = _ChartOptions.BorderPadding
                Else
                  text.FontSpec.Fill.IsVisible = False
                  text.FontSpec.Border.IsVisible = False
                End If
                text.FontSpec.IsAntiAlias = False
                text.FontSpec.Size = _ChartOptions.LabelFontSize

                Pane.GraphObjList.Add(text)
              End If
            End If
          End If
        Next
      Else

        ' A spectrum passed by the caller wins here; otherwise the fan supplies one by sound type,
        ' and None leaves it Nothing.
        If Spectrum Is Nothing Then
          Select Case SoundType
            Case Constants.SoundType.Inlet
              Spectrum = Fan.InletSpectrum
            Case Constants.SoundType.Outlet
              Spectrum = Fan.OutletSpectrum
            Case Constants.SoundType.Breakout
              Spectrum = Fan.BreakoutSpectrum
            Case Constants.SoundType.None
              Spectrum = Nothing
          End Select
        End If

        ' SoundLevelBar draws only the single chosen spectrum. Other charts start from the custom
        ' spectra and add the fan's spectrum for a specific sound type, first clearing the list if
        ' it holds more than one. For example, three custom spectra with Outlet leave only
        ' OutletSpectrum, while one custom spectrum with Outlet leaves two entries.
        Dim spectrumCollectoin As New List(Of SoundSpectrum)
        If _ChartOptions.ChartType = Constants.ChartType.SoundLevelBar Then
          spectrumCollectoin.Add(Spectrum)
        Else
          If _ChartOptions.CustomSoundSpectrums IsNot Nothing Then
            spectrumCollectoin.AddRange(_ChartOptions.CustomSoundSpectrums)
          End If
          If SoundType = Constants.SoundType.Inlet Then
            If spectrumCollectoin.Count > 1 Then
              spectrumCollectoin.Clear()
            End If
            spectrumCollectoin.Add(Fan.InletSpectrum)
          End If
          If SoundType = Constants.SoundType.Outlet Then
            If spectrumCollectoin.Count > 1 Then
              spectrumCollectoin.Clear()
            End If
            spectrumCollectoin.Add(Fan.OutletSpectrum)
          End If
          If SoundType = Constants.SoundType.Breakout Then
            If spectrumCollectoin.Count > 1 Then
              spectrumCollectoin.Clear()
            End If
            spectrumCollectoin.Add(Fan.BreakoutSpectrum)
          End If
        End If

        For i As Integer = 0 To spectrumCollectoin.Count - 1
          Spectrum = spectrumCollectoin(i)
          ' True when several custom spectra are drawn with no sound type. Colours are then picked
          ' per spectrum (i) rather than per unit (k); with three spectra and one unit, that gives
          ' colours 0, 1 and 2 instead of colour 0 three times.
          Dim CustomSoundSpectrumIsDefault As Boolean = _ChartOptions.CustomSoundSpectrums IsNot Nothing AndAlso _ChartOptions.CustomSoundSpectrums.Count > 1 AndAlso SoundType = Constants.SoundType.None

          ' Nothing entries, such as a fan without a breakout spectrum, are skipped without adding
          ' a series.
          If Spectrum IsNot Nothing Then
            ' The title is rewritten for each spectrum, so the last non-Nothing spectrum decides
            ' it unless the custom Y label applies.
            Pane.YAxis.Title.Text = If(SoundType = Constants.SoundType.None And Not String.IsNullOrEmpty(_ChartOptions.CustomLabelYAxisForSoundType), _ChartOptions.CustomLabelYAxisForSoundType, If(String.IsNullOrEmpty(Spectrum.Description), SoundType.ToString, Spectrum.Description))
            ' Each spectrum yields one series per unit in CustomSpectrumUnitList; an empty list
            ' draws nothing for that spectrum.
            For k As Integer = 0 To _ChartOptions.CustomSpectrumUnitList.Count - 1
              Dim curveSymbol As ZedGraph.SymbolType = ZedGraph.SymbolType.Default
              If _ChartOptions.CustomSpectrumSymbolList IsNot Nothing Then
                Select Case _ChartOptions.CustomSpectrumSymbolList(k)
                  Case Constants.SymbolType.Circle
                    curveSymbol = ZedGraph.SymbolType.Circle
                  Case Constants.SymbolType.Square
                    curveSymbol = ZedGraph.SymbolType.Square
                  Case Constants.SymbolType.Triangle
                    curveSymbol = ZedGraph.SymbolType.Triangle
                End Select
              End If

              SoundUnit = _ChartOptions.CustomSpectrumUnitList(k)
              ' A None entry means the spectrum's own stored unit is used.
              If SoundUnit = Constants.SoundUnit.None Then SoundUnit = Spectrum.SoundUnit
              ' The fallback is checked against the same index used to pick the colour.
              OverallColor = If(_ChartOptions.CustomSpectrumColors.Count - 1 < If(CustomSoundSpectrumIsDefault = False, k, i), GenerateRandomColor(Color.Gray), _ChartOptions.CustomSpectrumColors(If(CustomSoundSpectrumIsDefault = False, k, i)))

              ' Without ApplySpectrumCalculation the spectrum is drawn as stored. The overall
              ' append and the clamp below work on a copy of its dB values.
              Dim workingSpectrum As SoundSpectrum = If(_ChartOptions.ApplySpectrumCalculation, Spectrum.CalculateSpectrum(SoundUnit, 0, 0, Constants.DistanceUnit.duNone, SoundSpectrum.eDirectivityConstant.Q1, 0), Spectrum)
              Dim workingDB As Double() = CType(workingSpectrum.dB.Clone(), Double())

              If _ChartOptions.ShowOverallSoundSpectrum Then
                Array.Resize(workingDB, workingDB.Length + 1)
                ' The overall value comes from workingSpectrum, so it is in the calculated unit
                ' when ApplySpectrumCalculation is on.
                workingDB(workingDB.Length - 1) = workingSpectrum.Overall
              End If

              For j As Integer = 0 To workingDB.Length - 1
                If workingDB(j) < 0 Then
                  workingDB(j) = 0
                End If
              Next

              If SoundType = Constants.SoundType.None And Not String.IsNullOrEmpty(_ChartOptions.CustomLabelY2AxisForSoundType) Then
                ' Y2 axis setup repeats on every pass with the same values. The X axis title is
                ' set only in this case.
                Pane.Y2Axis.IsVisible = True
                Pane.Y2Axis.Scale.FontSpec = FontSpec.Clone
                Pane.Y2Axis.Title.FontSpec = FontSpec.Clone
                Pane.Y2Axis.Scale.FontSpec.Angle = 270
                Pane.Y2Axis.Title.Text = _ChartOptions.CustomLabelY2AxisForSoundType
                Pane.XAxis.Title.Text = _ChartOptions.CustomLabelXAxisForSoundType
              End If

              ' Level charts get a solid bar per unit, named by SoundUnitToString, and clustered
              ' or stacked by the setting at the end.
              If _ChartOptions.ChartType = Constants.ChartType.SoundLevel OrElse _ChartOptions.ChartType = Constants.ChartType.SoundLevelBar Then
                If (SoundUnit = Constants.SoundUnit.Lp_freejet Or _
                    SoundUnit = Constants.SoundUnit.Lw_freejet Or _
                    SoundUnit = Constants.SoundUnit.Sv_freejet) And Fan.BreakoutSpectrum IsNot Nothing Then
                  Dim bar As BarItem = .AddBar(SoundUnitToString(SoundUnit, Nothing), Nothing, workingDB, OverallColor)
                  bar.Bar.Fill.Type = FillType.Solid
                Else
                  Dim bar As BarItem = .AddBar(SoundUnitToString(SoundUnit, Nothing), Nothing, workingDB, OverallColor)
                  bar.Bar.Fill.Type = FillType.Solid
                End If
              Else
                ' Other charts get an antialiased line with the chosen symbol. Its legend text is
                ' the description, or the unit name when that is empty.
                Dim curve As LineItem = .AddCurve(If(String.IsNullOrEmpty(Spectrum.Description), SoundUnitToString(SoundUnit, Nothing), Spectrum.Description), Nothing, workingDB, OverallColor, curveSymbol)
                curve.Line.IsAntiAlias = True

                If _ChartOptions.ShowSKULabels AndAlso Not String.IsNullOrEmpty(Fan.SKU) Then
                  Dim text As New TextObj(Fan.SKU, 0, workingDB(0), CoordType.AxisXYScale, AlignH.Left, AlignV.Bottom)
                  text.ZOrder = ZOrder.A_InFront
                  text.FontSpec.Border.Width = _ChartOptions.LabelBorderWidth
                  If text.FontSpec.Border.Width > 0 Then
                    text.FontSpec.Fill = New Fill(System.Drawing.Color.White)
                    text.FontSpec.Border.Style = Drawing2D.DashStyle.Solid
                    text.FontSpec.Border.IsAntiAlias = True
                    text.FontSpec.Border.InflateFactor = _ChartOptions.BorderPadding
                  Else
                    text.FontSpec.Fill.IsVisible = False
                    text.FontSpec.Border.IsVisible = False
                  End If
                  text.FontSpec.IsAntiAlias = False
                  text.FontSpec.Size = _ChartOptions.LabelFontSize

                  Pane.GraphObjList.Add(text)
                End If

                ' Each custom spectrum except the one with that exact description is labelled at
                ' its eighth band on the Y2 scale. The label uses Spectrum.dB(7) from the stored
                ' values, so it is neither clamped nor converted, and the array needs at least
                ' eight entries.
                If SoundType = Constants.SoundType.None AndAlso Not String.IsNullOrEmpty(_ChartOptions.CustomLabelY2AxisForSoundType) Then
                  If Spectrum.Description <> "Linear Sound Spectrum Lw" Then
                    Dim text As New TextObj(Spectrum.Description, 8, Spectrum.dB(7), CoordType.AxisXY2Scale, AlignH.Left, AlignV.Bottom)
                    text.ZOrder = ZOrder.A_InFront
                    text.FontSpec.Border.Width = _ChartOptions.LabelBorderWidth
                    If text.FontSpec.Border.Width > 0 Then
                      text.FontSpec.Fill = New Fill(System.Drawing.Color.White)
                      text.FontSpec.Border.Style = Drawing2D.DashStyle.Solid
                      text.FontSpec.Border.IsAntiAlias = True
                      text.FontSpec.Border.InflateFactor = _ChartOptions.BorderPadding
                    Else
                      text.FontSpec.Fill.IsVisible = False
                      text.FontSpec.Border.IsVisible = False
                    End If
                    text.FontSpec.IsAntiAlias = False
                    text.FontSpec.Size = _ChartOptions.LabelFontSize

                    Pane.GraphObjList.Add(text)
                  End If
                End If
              End If
            Next
          End If
        Next
      End If

      ' This choice affects only bar items; line curves are unaffected.
      .BarSettings.Type = If(_ChartOptions.SpectrumStacked, BarType.Stack, BarType.Cluster)
    End With

  End Sub

#End Region

  ''' <summary>
  ''' .NET Color equality also compares name and known-colour state. An ARGB value built with
  ''' FromArgb never equals Color.Transparent, even with the same components, so both forms are
  ''' tested.
  ''' </summary>
  Private Shared Function IsTransparent(ByVal Colour As Color) As Boolean
    Return Colour = Color.FromArgb(0, 255, 255, 255) Or Colour = Color.Transparent
  End Function
#End Region

End Class
