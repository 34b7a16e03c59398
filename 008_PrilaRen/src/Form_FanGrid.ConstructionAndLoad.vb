Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form_FanGrid
    Inherits System.Windows.Forms.Form

    'ChartArea
    Dim m_ChartArea_Airflow As New ChartArea("AirFlow")
    ''' <summary>
    ''' A series joins a chart area through a matching name string, so these names must equal the
    ''' ChartArea value each series is given.
    ''' </summary>
    Dim m_ChartArea_Power As New ChartArea("Power")
    Dim m_ChartArea_Eff_S As New ChartArea("Eff_S")
    Dim m_ChartArea_Octave As New ChartArea("OctaveBand")

    ''' <summary>
    ''' Names inside one chart's Series collection must be unique; adding a second series with an
    ''' existing name throws.
    ''' </summary>
    Dim m_WorkPoint_Airflow As New Series("WorkPoint_Airflow")
    Dim m_WorkPoint_Power As New Series("WorkPoint_Power")
    Dim m_WorkPoint_Eff_S As New Series("WorkPoint_Eff_S")
    ''' <summary>
    ''' One-element array whose only slot stays Nothing until a series is assigned, so readers must
    ''' assign or check it before use.
    ''' </summary>
    Dim m_WorkPoint_Octave(0) As Series

    Dim m_Airflow_DPClick As New Series("Clicked")
    Friend m_AllFansGet As Boolean = False 'Trigger to kill BGW thread

    ''' <summary>
    ''' -1 means no fan image is shown yet; check for it before using this as an index.
    ''' </summary>
    Dim m_CurrentShowIndex As Integer = -1 '现在展示出的风机图片
    Dim m_Choose_FanList As DataTable 'Choosed fanList


    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.WindowState = FormWindowState.Maximized
        ' These calls configure controls that InitializeComponent creates; the WithEvents fields
        ' are Nothing before it runs, so moving any of them above that call fails with a null
        ' reference.
        SetDPConditionColumns()
        SetResultColumns()
        SetDPParasColumns()
        ChartInitial_AirFlow()
        ChartInitial_Power()
        ChartInitial_Octave()
        ChartInitial_Efficiency_S()

        ' Runs last in the constructor, so the filter controls start disabled whatever the earlier
        ' setup calls did to them.
        FilterSetEnabled(False)
    End Sub
    ''' <summary>
    ''' AutoScaleMode.Font scales the controls to this machine's font. Mono's split container keeps
    ''' its splitter distance unscaled, and its fixed Panel1 would end above its lowest controls
    ''' (Button_Start, ComboBox_SortOption): the distance is scaled with them.
    ''' </summary>
    Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
        MyBase.ScaleControl(factor, specified)
        SplitContainer_Set.SplitterDistance = SplitContainer_Set.SplitterDistance * factor.Height
    End Sub

    Private Sub Form_FanGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
