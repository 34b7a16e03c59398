' Declares a chart form's disposal logic and the state it holds: test records, density-related
' copies, ErP text arrays, chart series, least-squares coefficient arrays and a default
' octave-band value. The fields are only declared here, and none is given an initial value.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' The components are released only on an explicit Dispose call (disposing True), not
            ' during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RadioButton_SoundPressureMode As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SoundPowerMode As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' These public arrays can be set from outside the form. They stay Nothing until something
    ''' assigns them.
    ''' </summary>
    Public m_OriginData() As Class_MZProduct.TestInfoData
    Public m_TestInfoData() As Class_MZProduct.TestInfoData 'original data plus calculated data

    Public m_AirDensity As Double
    Public m_TestInfoData_Density() As Class_MZProduct.TestInfoData 'original data plus calculated data

    Public m_FanTestData() As FanTestData
    Public m_FanTestData_density() As FanTestData

    Private m_ErP2015_S() As String
    Private m_ErP2020_S() As String
    Private m_ErP2015_T() As String
    Private m_ErP2020_T() As String

    Private m_Airflow_Curve() As Series
    Private m_Airflow_Curve_Calc() As Series
    Private m_Eff_S_Curve() As Series
    Private m_Eff_T_Curve() As Series
    Private m_Power_Curve() As Series
    Private m_Acoustic_Curve() As Series
    Private m_Octave_Chart As Series
    Private m_LineX As Series
    Private m_LineY As Series

    Private m_A_Airflow() As LeastSquaresCo
    Private m_A_Power() As LeastSquaresCo
    Private m_A_Current() As LeastSquaresCo
    Private m_A_TotalPressure() As LeastSquaresCo
    Private m_rdblAverageX() As Double


    Public m_DefaultBGLp As Class_Function.OctaveBand_A
End Class
