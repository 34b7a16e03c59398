Imports System.Globalization
Imports Teltavel.C8DllNet.Public
Imports Teltavel.Model.Enums

Partial Class Form1

    ' The engine's output array: index, units, meaning (warnings at 20-29).
    Private Shared ReadOnly OutputFields(,) As String = {
        {"0", "", "Error code"}, {"1", "kW", "Total capacity"}, {"2", "kW", "Sensible capacity"},
        {"3", "°C", "Outlet air temperature DB"}, {"4", "%", "Outlet air relative humidity"}, {"5", "Pa", "Air pressure drop"},
        {"6", "°C", "Outlet fluid temperature"}, {"7", "m³/h | kg/h", "Fluid flow"}, {"8", "kPa", "Fluid pressure drop"},
        {"9", "m/s", "Fluid velocity"}, {"10", "m/s", "Face velocity"}, {"11", "kg/h", "Condensate"},
        {"12", "m²", "Exchange surface"}, {"13", "dm³", "Internal volume"}, {"14", "K", "Pressure drop degradation"},
        {"30", "kW", "Termokar capacity"}, {"31", "°C", "Termokar evaporating temperature"}, {"32", "K", "Termokar superheat"}}

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Sheet_REF_INPUT = "REF_INPUT"
        Sheet_REF_OUTPUT = "REF_OUTPUT"
        Title_C8DLL_AutoTest = "C8 DLL AutoTest"
        cmbModality.Items.AddRange({"1 - Heating", "2 - Cooling", "3 - Direct expansion", "4 - Condenser", "5 - Pump evaporator", "6 - Steam"})
        cmbFluidType.Items.AddRange({"Water", "Ethylene glycol", "Propylene glycol"})
        cmbManifoldPos.Items.AddRange({"0 - Same side", "1 - Opposite sides"})
        cmbModality.SelectedIndex = 0
        cmbFluidType.SelectedIndex = 0
        cmbManifoldPos.SelectedIndex = 0
    End Sub

    ' Initialize DLL
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim result As Integer = DllMain.Init(Application.StartupPath, "", EC6Languages.English)
        grdWarnings.Rows.Clear()
        grdWarnings.Rows.Add("Init", result & If(result = -7, ": the DLL is not activated", If(result = 0, ": ready", ": initialisation failed")))
        If result = 0 Then FillLists()
    End Sub

    Private Sub FillLists()
        Fill(cmbGeometry, DllMain.GeometriesList(cmbModality.SelectedIndex + 1))
        Fill(cmbTubeMaterial, DllMain.MaterialsList())
        Fill(cmbFinMaterial, DllMain.MaterialsList())
        Fill(cmbInletManifold, DllMain.ManifoldsList())
        Fill(cmbOutletManifold, DllMain.ManifoldsList())
        Fill(cmbFluid, DllMain.FluidsList(CType(cmbFluidType.SelectedIndex, EC6FluidTypes)))
        Fill(cmbRefrigerants, DllMain.FluidsList(EC6FluidTypes.FT_Refrigerant))
    End Sub

    Private Shared Sub Fill(cmb As ComboBox, items As List(Of String))
        cmb.Items.Clear()
        If items Is Nothing Then Return
        cmb.Items.AddRange(items.ToArray())
        If cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
    End Sub

    Private Sub cmbModality_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbModality.SelectedIndexChanged
        Fill(cmbGeometry, DllMain.GeometriesList(cmbModality.SelectedIndex + 1))
        Select Case cmbModality.SelectedIndex + 1
            Case 1, 2 : tabModality.SelectedTab = tabHeatingCooling
            Case 6 : tabModality.SelectedTab = tabSteam
            Case Else : tabModality.SelectedTab = tabDxCondPump
        End Select
    End Sub

    Private Sub cmbFluidType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFluidType.SelectedIndexChanged
        Fill(cmbFluid, DllMain.FluidsList(CType(cmbFluidType.SelectedIndex, EC6FluidTypes)))
    End Sub

    ' Unload DLL
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DllMain.DllRelease()
        For Each cmb As ComboBox In {cmbGeometry, cmbTubeMaterial, cmbFinMaterial, cmbInletManifold, cmbOutletManifold, cmbFluid, cmbRefrigerants}
            cmb.Items.Clear()
        Next
        grdWarnings.Rows.Clear()
        grdWarnings.Rows.Add("DllRelease", "The DLL is released")
    End Sub

    ''' <summary>The form's inputs as the engine's input array (layout in CoilsProjectInitializerService).</summary>
    Private Function InputArray() As String()
        ' Forty slots, indices 0 to 39. Each text box goes in as its raw text, so the engine
        ' receives the user's own decimal separator. Only the air flow is converted here.
        Dim inputs(39) As String
        Dim modality As Integer = cmbModality.SelectedIndex + 1
        Dim fluidType As EC6FluidTypes = CType(cmbFluidType.SelectedIndex, EC6FluidTypes)
        ' The fluid type sent in slot 16 follows the modality, not only the combo. Modalities 3 to
        ' 5 always send the refrigerant type, and 6 always sends steam.
        If modality >= 3 AndAlso modality <= 5 Then fluidType = EC6FluidTypes.FT_Refrigerant
        If modality = 6 Then fluidType = EC6FluidTypes.FT_Steam
        inputs(0) = cmbGeometry.Text : inputs(1) = modality.ToString()
        inputs(2) = cmbTubeMaterial.Text : inputs(3) = cmbFinMaterial.Text
        inputs(4) = txtTubeThickness.Text : inputs(5) = txtFinThickness.Text : inputs(6) = txtCoilHeight.Text : inputs(7) = txtCoilLength.Text
        inputs(8) = txtNrOfSkippedTubes.Text : inputs(9) = txtNrOfCircuits.Text : inputs(10) = txtNrOfRows.Text : inputs(11) = txtFinPitch.Text
        ' When nothing is selected, SelectedIndex is -1, which Math.Max turns into "0" (same
        ' side).
        inputs(12) = cmbInletManifold.Text : inputs(13) = cmbOutletManifold.Text : inputs(14) = Math.Max(0, cmbManifoldPos.SelectedIndex).ToString()
        inputs(15) = txtAltitude.Text : inputs(16) = CInt(fluidType).ToString()
        ' The air flow is divided by 3600 and formatted with the invariant culture, so the decimal
        ' point is always a dot. For example, 7200 typed in gives "2".
        inputs(17) = (Num(txtAirFlow.Text) / 3600).ToString(CultureInfo.InvariantCulture)
        inputs(18) = txtInletAirDB.Text : inputs(19) = txtInletAirRH.Text : inputs(20) = txtInletAirWB.Text
        ' For steam, the fluid name is the first entry of the engine's steam list, not the fluid
        ' combo's text. If that list is Nothing or empty, FirstOf gives "".
        inputs(21) = If(fluidType = EC6FluidTypes.FT_Steam, FirstOf(DllMain.FluidsList(EC6FluidTypes.FT_Steam)), cmbFluid.Text)
        inputs(22) = txtFluidConcentration.Text : inputs(23) = txtFluidInlet.Text : inputs(24) = txtFluidOutlet.Text : inputs(25) = txtFluidFlow.Text
        inputs(26) = cmbRefrigerants.Text : inputs(27) = txtEvapTemp.Text : inputs(28) = txtCondTemp.Text
        inputs(29) = txtOverheating.Text : inputs(30) = txtSubcooling.Text : inputs(31) = txtNrRecirculations.Text
        inputs(32) = txtSaturationTemp.Text : inputs(33) = txtSaturationPress.Text : inputs(34) = txtSteamOverheating.Text : inputs(35) = txtSteamSubcooling.Text
        ' The four trailing slots are sent as empty strings rather than left as Nothing.
        For i As Integer = 36 To 39
            inputs(i) = ""
        Next
        Return inputs
    End Function

    Private Shared Function FirstOf(items As List(Of String)) As String
        Return If(items Is Nothing OrElse items.Count = 0, "", items(0))
    End Function

    Private Shared Function Num(s As String) As Double
        ' Commas become dots before Val, and Val reads only the leading numeric part, whatever the
        ' culture. "12,5" gives 12.5, "abc" gives 0, and "1.234,5" becomes "1.234.5" and gives
        ' 1.234.
        Return Val(Replace(Trim(s), ",", "."))
    End Function

    ' Verify
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim output() As String = Nothing
        ' CalculateFromArray returns a result code and fills the output array through its ByRef
        ' parameter.
        Dim result As Integer = DllMain.CalculateFromArray(InputArray(), output)
        grdResults.Rows.Clear()
        grdWarnings.Rows.Clear()
        grdWarnings.Rows.Add("CalculateFromArray", result)
        If output Is Nothing Then Return
        ' Each table entry's index is parsed from column 0 and used to read the output array
        ' directly. Only entries the engine filled with non-empty text become result rows.
        For i As Integer = 0 To OutputFields.GetLength(0) - 1
            Dim id As Integer = CInt(OutputFields(i, 0))
            If output(id) <> "" Then grdResults.Rows.Add(id, output(id), OutputFields(i, 1), OutputFields(i, 2))
        Next
        For i As Integer = 20 To 29
            ' Each warning slot holds "code;message". The limit-2 split keeps any further
            ' semicolons in the message, so "W3;low; flow" gives "W3" and "low; flow". Text
            ' without ";" appears in both columns.
            If output(i) <> "" Then grdWarnings.Rows.Add(Split(output(i), ";")(0), Split(output(i), ";", 2).Last())
        Next
    End Sub

    ' Design
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' The tolerances come from slider values as they stand. Row limits go through Num then
        ' CInt, which rounds, so "3,6" becomes 4.
        Dim designParams As New DllMain.TDesignParams With {
            .PowerReq = Num(txtPowerReq.Text), .PowerReqPosTol = sldPowerReqPosTol.Value, .PowerReqNegTol = sldPowerReqNegTol.Value,
            .MaxPrDpAir = Num(txtMaxPrDpAir.Text), .MaxPrDpAirPosTol = sldMaxPrDpAirPosTol.Value,
            .MaxPrDpFluid = Num(txtMaxPrDpFluid.Text), .MaxPrDpFluidPosTol = sldMaxPrDpFldPosTol.Value,
            .MinRows = CInt(Num(txtMinRows.Text)), .MaxRows = CInt(Num(txtMaxRows.Text)), .ManifoldPos = Math.Max(0, cmbManifoldPos.SelectedIndex)}
        Dim output(,) As Double = Nothing
        ' The design result comes back as a two-dimensional array with one row per candidate.
        ' Eleven columns are read from each row, each rounded to two decimals for display.
        DllMain.CalculateFromArray_Design(InputArray(), designParams, output)
        grdDesignOutput.Rows.Clear()
        If output Is Nothing Then Return
        For i As Integer = 0 To output.GetLength(0) - 1
            Dim row(10) As Object
            For j As Integer = 0 To 10
                row(j) = Math.Round(output(i, j), 2)
            Next
            grdDesignOutput.Rows.Add(row)
        Next
    End Sub

    ' Set Culture "en-US"
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' This changes culture-sensitive parsing and formatting on the UI thread, which runs every
        ' handler and engine call on this form.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
    End Sub

    ' Load an Excel Autotest
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        OpenFileDialog.Title = Title_C8DLL_AutoTest
        OpenFileDialog.Filter = "Excel|*.xls;*.xlsx"
        If OpenFileDialog.ShowDialog(Me) <> DialogResult.OK Then Return
        Fullname_C8DLL_AutoTest.Text = OpenFileDialog.FileName
        ' Only the input sheet is read and shown here, without a label column. The path is kept in
        ' the text box for RunAutoTest.
        ShowRows(ViewInput, ReadSheet(Fullname_C8DLL_AutoTest.Text, Sheet_REF_INPUT), Nothing)
    End Sub

    ''' <summary>A sheet's rows below its header row (row 1), as strings; column c holds array index c-1.</summary>
    Private Shared Function ReadSheet(fileName As String, sheetName As String) As List(Of String())
        Dim rows As New List(Of String())
        ' Excel is driven through late-bound COM automation, so a usable Excel installation is
        ' required and every member call is resolved at run time.
        Dim xlApp As Object = CreateObject("Excel.Application")
        Dim xlBook As Object = xlApp.Workbooks.Open(fileName)
        Try
            Dim xlSheet As Object = xlBook.Worksheets(sheetName)
            Dim nRows As Integer = xlSheet.UsedRange.Rows.Count
            Dim nCols As Integer = xlSheet.UsedRange.Columns.Count
            ' Row 1 is skipped as the header. Rows are counted through UsedRange.
            For r As Integer = 2 To nRows
                ' Each row has at least 40 slots so that it can be passed straight to
                ' CalculateFromArray as an input array. Slots beyond the used columns stay
                ' Nothing.
                Dim row(Math.Max(nCols, 40) - 1) As String
                For c As Integer = 1 To nCols
                    ' Cells.Text is the text as Excel displays it, with its number formatting, not
                    ' the stored value.
                    row(c - 1) = CStr(xlSheet.Cells(r, c).Text)
                Next
                rows.Add(row)
            Next
        Finally
            ' These calls run even when the sheet lookup or a read throws. The workbook closes
            ' without saving, and Excel is told to quit.
            xlBook.Close(False)
            xlApp.Quit()
        End Try
        Return rows
    End Function

    Private Shared Sub ShowRows(view As DataGridView, rows As List(Of String()), labels As List(Of String))
        ' Columns are rebuilt from the first row's length, so later rows must not be longer.
        ' RunAutoTest pads its rows for this reason.
        view.Columns.Clear()
        If rows.Count = 0 Then Return
        ' With labels, an extra first column holds the label of row r, so labels needs one entry
        ' per row.
        If labels IsNot Nothing Then view.Columns.Add("colTest", "Test")
        For c As Integer = 0 To rows(0).Length - 1
            view.Columns.Add("col" & c, c.ToString())
        Next
        For r As Integer = 0 To rows.Count - 1
            Dim cells As New List(Of Object)
            If labels IsNot Nothing Then cells.Add(labels(r))
            cells.AddRange(rows(r))
            view.Rows.Add(cells.ToArray())
        Next
    End Sub

    ' Run AutoTest: each input row through the engine, its output shown above its reference row.
    Private Sub RunAutoTest_Click(sender As Object, e As EventArgs) Handles Button7.Click, Button9.Click
        ' Both sheets are read again from the stored path on every run, so edits made to the
        ' workbook since loading are picked up.
        Dim inputs As List(Of String()) = ReadSheet(Fullname_C8DLL_AutoTest.Text, Sheet_REF_INPUT)
        Dim references As List(Of String()) = ReadSheet(Fullname_C8DLL_AutoTest.Text, Sheet_REF_OUTPUT)
        ShowRows(ViewInput, inputs, Nothing)
        Dim rows As New List(Of String()), labels As New List(Of String)
        prgCalculation.Maximum = inputs.Count
        prgCalculation.Value = 0
        For i As Integer = 0 To inputs.Count - 1
            Dim output() As String = Nothing
            ' The result code is not kept. A missing output array shows up as an empty output row.
            DllMain.CalculateFromArray(inputs(i), output)
            ' Output and reference rows alternate, two per test. A test with no matching reference
            ' row gets an empty reference row, so the pairs stay aligned.
            rows.Add(If(output, New String() {}))
            labels.Add("Test " & (i + 1) & " output")
            rows.Add(If(i < references.Count, references(i), New String() {}))
            labels.Add("Test " & (i + 1) & " reference")
            ' DoEvents after each test lets the progress bar repaint and the form respond between
            ' calculations.
            prgCalculation.Value = i + 1
            Application.DoEvents()
        Next
        ' Every row is padded with "" to the longest row's length, because ShowRows takes its
        ' columns from the first row. For example, an output of 40 slots shown beside a reference
        ' of 45 gets 5 empty cells.
        Dim width As Integer = rows.Max(Function(x) x.Length)
        ShowRows(ViewOutput, rows.Select(Function(x) x.Concat(Enumerable.Repeat("", width - x.Length)).ToArray()).ToList(), labels)
    End Sub

End Class
