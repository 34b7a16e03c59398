<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Dim Sheet_REF_INPUT, Sheet_REF_OUTPUT As String

    Dim Title_C8DLL_AutoTest As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As Label
    Friend WithEvents cmbModality As ComboBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbGeometry As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbTubeMaterial As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbFinMaterial As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtTubeThickness As MaskedTextBox
    Friend WithEvents txtFinThickness As MaskedTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtCoilHeight As MaskedTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtCoilLength As MaskedTextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtNrOfSkippedTubes As MaskedTextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtNrOfCircuits As MaskedTextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtNrOfRows As MaskedTextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtFinPitch As MaskedTextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtAltitude As MaskedTextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtAirFlow As MaskedTextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtOutletAirDB As MaskedTextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtInletAirRH As MaskedTextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtInletAirWB As MaskedTextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtInletAirDB As MaskedTextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtTotalCapacity As MaskedTextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents tabModality As TabControl
    Friend WithEvents tabHeatingCooling As TabPage
    Friend WithEvents tabDxCondPump As TabPage
    Friend WithEvents cmbOutletManifold As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents cmbInletManifold As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents txtFluidConcentration As MaskedTextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents cmbFluid As ComboBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txtFluidFlow As MaskedTextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents txtFluidOutlet As MaskedTextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txtFluidInlet As MaskedTextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents cmbFluidType As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents grdResults As DataGridView
    Friend WithEvents txtNrRecirculations As MaskedTextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtSubcooling As MaskedTextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents cmbRefrigerants As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txtOverheating As MaskedTextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents txtCondTemp As MaskedTextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents txtEvapTemp As MaskedTextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents tabSteam As TabPage
    Friend WithEvents txtSteamSubcooling As MaskedTextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents txtSteamOverheating As MaskedTextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents txtSaturationTemp As MaskedTextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents txtSaturationPress As MaskedTextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents grdWarnings As DataGridView
    Friend WithEvents colWarning As DataGridViewTextBoxColumn
    Friend WithEvents colMessage As DataGridViewTextBoxColumn
    Friend WithEvents tabVerifyDesign As TabControl
    Friend WithEvents tabVerify As TabPage
    Friend WithEvents tabDesign As TabPage
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label38 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents sldMaxPrDpFldPosTol As TrackBar
    Friend WithEvents sldMaxPrDpAirPosTol As TrackBar
    Friend WithEvents sldPowerReqNegTol As TrackBar
    Friend WithEvents sldPowerReqPosTol As TrackBar
    Friend WithEvents Label42 As Label
    Friend WithEvents txtMinRows As MaskedTextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents txtMaxRows As MaskedTextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents txtPowerReq As MaskedTextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents txtMaxPrDpAir As MaskedTextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents txtMaxPrDpFluid As MaskedTextBox
    Friend WithEvents Button4 As Button
    Friend WithEvents Label44 As Label
    Friend WithEvents colID As DataGridViewTextBoxColumn
    Friend WithEvents colValue As DataGridViewTextBoxColumn
    Friend WithEvents colUnits As DataGridViewTextBoxColumn
    Friend WithEvents colMeaning As DataGridViewTextBoxColumn
    Friend WithEvents grdDesignOutput As DataGridView
    Friend WithEvents Label45 As Label
    Friend WithEvents cmbManifoldPos As ComboBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Button7 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Fullname_C8DLL_AutoTest As TextBox
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Label46 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ViewInput As DataGridView
    Friend WithEvents prgCalculation As ProgressBar
    Friend WithEvents ViewOutput As DataGridView
    Friend WithEvents Button9 As Button
    Friend WithEvents colRows As DataGridViewTextBoxColumn
    Friend WithEvents colFinPitch As DataGridViewTextBoxColumn
    Friend WithEvents colCircuits As DataGridViewTextBoxColumn
    Friend WithEvents colPower As DataGridViewTextBoxColumn
    Friend WithEvents colDiff As DataGridViewTextBoxColumn
    Friend WithEvents colOutAirTemp As DataGridViewTextBoxColumn
    Friend WithEvents colAirPrDp As DataGridViewTextBoxColumn
    Friend WithEvents colFluidPrDp As DataGridViewTextBoxColumn
    Friend WithEvents colSkpTub As DataGridViewTextBoxColumn
    Friend WithEvents colPrDpDeg As DataGridViewTextBoxColumn
    Friend WithEvents colFluidVel As DataGridViewTextBoxColumn
    Friend WithEvents Button10 As Button
End Class
