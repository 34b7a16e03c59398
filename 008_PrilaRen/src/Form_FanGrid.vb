' Declares the designer half of a Windows Forms window for fitting grids of fans to sets of duty
' points. The control fields cover text boxes for redundancy, fixed count, space limits and count
' filters, radio options for air density, a duty-point grid, result list views, four charts, and a
' background worker for the grid calculation. The second region adds private state: the loaded fan
' data, full and current fan arrays, the duty-point set, and the result set. The current fan list
' and the result set each have a second array that keeps an original copy. Dispose releases the
' designer component container before the base form cleans up.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_FanGrid
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's cleanup still runs if releasing the component
        ' container throws.
        Try
            ' disposing is False when the call comes from a finalizer, where other managed objects
            ' may already be collected, so the container is released only on an explicit Dispose.
            ' The container stays Nothing if the designer added no non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs last and always runs, so the form's window handle and child
            ' controls are released after the container.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SplitContainer_All As System.Windows.Forms.SplitContainer
    Friend WithEvents Label_DPSet As System.Windows.Forms.Label
    Friend WithEvents Label_Redundant As System.Windows.Forms.Label
    Friend WithEvents TextBox_Redundant As System.Windows.Forms.TextBox
    Friend WithEvents Label_Fixed As System.Windows.Forms.Label
    Friend WithEvents TextBox_Fixed As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Width As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Height As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    Friend WithEvents TextBox_FanName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Filter As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_FanCount As System.Windows.Forms.Label
    Friend WithEvents Label_Model As System.Windows.Forms.Label
    Friend WithEvents TextBox_MaxCount As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MinCount As System.Windows.Forms.TextBox
    Friend WithEvents Button_ApplyFilter As System.Windows.Forms.Button
    Friend WithEvents Panel_Illust As System.Windows.Forms.Panel
    Friend WithEvents Label_DPPara As System.Windows.Forms.Label
    Friend WithEvents Label_Result As System.Windows.Forms.Label
    Friend WithEvents ListView_DPPara As System.Windows.Forms.ListView
    Friend WithEvents ListView_Result As System.Windows.Forms.ListView
    Friend WithEvents Chart_Airflow As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart_Power As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart_Eff_S As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_Illust As System.Windows.Forms.Label
    Friend WithEvents DGV_DPSet As System.Windows.Forms.DataGridView
    Friend WithEvents Button_DPSave As System.Windows.Forms.Button
    Friend WithEvents Button_DPLoad As System.Windows.Forms.Button
    Friend WithEvents Button_FilterReset As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip_Hint As System.Windows.Forms.ToolTip
    Friend WithEvents Label_GridCalcProgress As System.Windows.Forms.Label
    ''' <summary>
    ''' WithEvents lets handlers for DoWork, ProgressChanged and RunWorkerCompleted attach through
    ''' Handles clauses. DoWork runs on a thread-pool thread, so code there must not touch this
    ''' form's controls directly. Progress should be passed back through ReportProgress instead.
    ''' </summary>
    Friend WithEvents BGW_GridCalc As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label_MinCD As System.Windows.Forms.Label
    Friend WithEvents TextBox_MinCD As System.Windows.Forms.TextBox
    Friend WithEvents Label_XDiameter As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_GridCalc As System.Windows.Forms.ProgressBar
    Friend WithEvents CheckBox_SpaceLimit As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer_Set As System.Windows.Forms.SplitContainer
    Friend WithEvents OPNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox_density As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_suctionT As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Altitude As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_AirDensity As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_Altitude As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_StandardDensity As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SpecificDensity As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox_SortOption As System.Windows.Forms.ComboBox
    Friend WithEvents Label_SortOption As System.Windows.Forms.Label
    Friend WithEvents Chart_Octave As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label_Hint As System.Windows.Forms.Label
    Friend WithEvents Label_pos As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents CheckBox_SizeGroup As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Export As System.Windows.Forms.Button

#Region "1. 成员"

    '1.风机数据
    Private m_CurrentFanData As Class_MZProduct.ProductAllData             '当前选择风机数据

    '2.排风扇组
    Private m_AllECPlugFans() As Class_MZProduct.ProductBaseData
    ''' <summary>
    ''' Like every array field in this region, this one is Nothing until it is first assigned. Code
    ''' that reads Length or loops over it must handle that unassigned case.
    ''' </summary>
    Private m_FanList() As Class_MZProduct.ProductBaseData    '当前列表中的风机
    ''' <summary>
    ''' Keep this a separate array from m_FanList. If both fields pointed to the same array, changes
    ''' to the current list would also change the copy used for restoring.
    ''' </summary>
    Private m_Fanlist_Org() As Class_MZProduct.ProductBaseData   '最初的表，用于恢复表
    Private m_DPSet() As DPSet    '工况集
    ''' <summary>
    ''' Keep m_ResultFans_Org a distinct array for the same reason. A shared reference would let
    ''' edits to the working results change the original set too.
    ''' </summary>
    Private m_ResultFans() As GridOutput    '结果集
    Private m_ResultFans_Org() As GridOutput   '原始结果集

    '3.选项卡

    '4.点选

    '5.参数
    Private m_Redundant As Integer                                    '余度
    ''' <summary>
    ''' Both count fields default to 0 until assigned.
    ''' </summary>
    Private m_FixedCount As Integer                                   '固定台数
    ''' <summary>
    ''' Because this is a Const, the value 99 is substituted at compile time into each place it is
    ''' used, so it cannot change at run time.
    ''' </summary>
    Private Const mc_MaxFans As Integer = 99
    ''' <summary>
    ''' Both space limits default to 0 until assigned. Any code that divides by them or uses them as
    ''' loop bounds sees 0 before that happens.
    ''' </summary>
    Private m_TotalSpaceW As Integer                                  'y方向最大布置风机数目
    Private m_TotalSpaceH As Integer                                  'z方向最大布置风机数目
#End Region


End Class
