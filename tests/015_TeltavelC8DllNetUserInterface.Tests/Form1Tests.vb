Imports System.Reflection
Imports System.Windows.Forms
Imports Teltavel.Bl
Imports Teltavel.C8DllNet.Public
Imports Teltavel.Model.Enums
Imports Xunit

Public Class Form1Tests

    ''' <summary>
    ''' DoEvents pumps the message queue once, so the form's show-time handling has run before the
    ''' test reads its controls.
    ''' </summary>
    Private Shared Function Shown() As Form1
        Dim f As New Form1()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>What DLLService.Init does once the activation check has passed.</summary>
    Private Shared Sub StartEngineBehindTheGate()
        ' These steps match Engine.Started, but there is no InitializationDone check, so the
        ' service is set up again on every call, and a non-zero RealInit fails an assertion
        ' instead of throwing.
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Settings("globalDLLPath") = folder
        Settings("InstallationFolderPath") = IO.Path.Combine(folder, "Database")
        Settings("TeltavelTheBest.Host.Path") = IO.Path.Combine(folder, "TaldaNo.exe")
        Dim s As DLLService = DLLService.Instance
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(DLLService).GetField("_sPath", flags).SetValue(s, folder)
        GetType(DLLService).GetField("_container", flags).SetValue(s, IOCRegister.GetContainer(folder))
        Assert.Equal(0, InitService.RealInit(folder, EC6Languages.English))
        GetType(DLLService).GetField("_initializationDone", flags).SetValue(s, True)
    End Sub

    <Fact>
    Public Sub TheScreenDrivesTheEngine()
        Dim f As Form1 = Shown()
        Try
            ' Initialize DLL: the engine's answer, not activated here
            f.Button1.PerformClick()
            ' Column 1 of warnings row 0 holds the Init return code. Because the code is -7, the
            ' geometry combo stays empty.
            Assert.StartsWith("-7", CStr(f.grdWarnings.Rows(0).Cells(1).Value))
            Assert.Equal(0, f.cmbGeometry.Items.Count)

            ' Behind the gate: the lists, as Initialize DLL fills them once Init answers 0
            StartEngineBehindTheGate()
            ' FillLists is private, so it is called by reflection to fill the combos as Initialize
            ' DLL would after a 0 answer.
            GetType(Form1).GetMethod("FillLists", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
            Assert.Equal(3, f.cmbGeometry.Items.Count)
            Assert.Equal("Water", f.cmbFluid.Text)
            Assert.Equal(5, f.cmbRefrigerants.Items.Count)

            ' Verify: a cooling coil with 6 m³/h of water at 7 °C
            f.cmbModality.SelectedIndex = 1
            f.cmbGeometry.SelectedItem = "P30x26 - tube 1/2"""
            f.cmbFinMaterial.SelectedItem = "Aluminium"
            f.cmbInletManifold.SelectedItem = "Copper 42x1.2" : f.cmbOutletManifold.SelectedItem = "Copper 42x1.2"
            f.txtTubeThickness.Text = "0.35" : f.txtFinThickness.Text = "0.12" : f.txtCoilHeight.Text = "1020" : f.txtCoilLength.Text = "1200"
            f.txtNrOfSkippedTubes.Text = "0" : f.txtNrOfCircuits.Text = "17" : f.txtNrOfRows.Text = "4" : f.txtFinPitch.Text = "2.5"
            f.txtAltitude.Text = "0" : f.txtAirFlow.Text = "5400" : f.txtInletAirDB.Text = "27" : f.txtInletAirRH.Text = "50"
            f.txtFluidInlet.Text = "7" : f.txtFluidOutlet.Text = "" : f.txtFluidFlow.Text = "6"
            f.Button3.PerformClick()
            ' The same cell now reads "0", the success code.
            Assert.Equal("0", CStr(f.grdWarnings.Rows(0).Cells(1).Value))
            ' Result rows are keyed by an integer code in column 0, and code 1 is capacity, with
            ' its value in column 1 and its unit in column 2. First throws if no row has code 1.
            Dim capacity = f.grdResults.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = 1)
            Assert.Equal("kW", capacity.Cells(2).Value)
            ' Parsing with invariant culture requires the grid to show the capacity with a dot as
            ' decimal separator.
            Assert.True(Double.Parse(CStr(capacity.Cells(1).Value), Globalization.CultureInfo.InvariantCulture) > 0)

            ' Design: 50 kW -5/+10 %, 2 to 8 rows
            f.txtFluidOutlet.Text = "12" : f.txtFluidFlow.Text = ""
            f.txtPowerReq.Text = "50" : f.sldPowerReqPosTol.Value = 10 : f.sldPowerReqNegTol.Value = 5
            f.txtMaxPrDpAir.Text = "150" : f.txtMaxPrDpFluid.Text = "60" : f.txtMinRows.Text = "2" : f.txtMaxRows.Text = "8"
            f.Button4.PerformClick()
            ' The new-row placeholder is excluded, so at least one real design must come back.
            Assert.True(f.grdDesignOutput.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow) > 0)
            Assert.InRange(CDbl(f.grdDesignOutput.Rows(0).Cells(3).Value), 47.5, 55)

            ' Unload DLL
            f.Button2.PerformClick()
            ' Button2 releases the engine, which clears InitializationDone and empties the combos.
            Assert.False(DLLService.Instance.InitializationDone)
            Assert.Equal(0, f.cmbGeometry.Items.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AnAutoTestWorkbookRunsEachRowAgainstItsReference()
        ' The engine is started before the form is created.
        StartEngineBehindTheGate()
        Dim f As Form1 = Shown()
        Try
            f.TabControl1.SelectedTab = f.TabPage2
            ' The workbook is read from beside the test binaries and holds two input rows.
            f.Fullname_C8DLL_AutoTest.Text = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "C8DLL_AutoTest.xlsx")
            f.Button7.PerformClick()
            Assert.Equal(2, f.ViewInput.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            ' The progress bar ends at 2, matching the two input rows.
            Assert.Equal(2, f.prgCalculation.Value)
            ' Rows: test 1 output, test 1 reference, test 2 output, test 2 reference; column 0 names the row, column 2 is the capacity
            Assert.Equal("Test 2 reference", f.ViewOutput.Rows(3).Cells(0).Value)
            For t As Integer = 0 To 1
                ' Row 2t holds test t's output and row 2t+1 its reference, so t = 1 reads rows 2
                ' and 3.
                Dim calculated As Double = Double.Parse(CStr(f.ViewOutput.Rows(2 * t).Cells(2).Value), Globalization.CultureInfo.InvariantCulture)
                Dim reference As Double = Double.Parse(CStr(f.ViewOutput.Rows(2 * t + 1).Cells(2).Value), Globalization.CultureInfo.InvariantCulture)
                ' A capacity within 1 % of the reference passes: for example, 49.6 against 50
                ' gives a ratio of 0.992.
                Assert.InRange(calculated / reference, 0.99, 1.01)
            Next
        Finally
            f.Close()
            ' The release sits in Finally, so the next test meets an uninitialized singleton even
            ' after a failed assertion.
            DLLService.Instance.DllRelease()
        End Try
    End Sub

End Class
