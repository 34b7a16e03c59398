' Holds the designer-side half of the Main form: the control fields that the form designer
' creates, the cleanup of the designer's component container, and some public arrays and flags
' shared across the form's code. The controls are declared WithEvents so that handler methods with
' Handles clauses can attach to their events. The Dispose override frees the container only during
' explicit disposal, then always passes control to the base form.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects may only be released when disposing is True, because a finalizer call
        ' must not touch them. The container stays Nothing when the designer added no non-visual
        ' components, which is why it is tested first.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both the disposing and finalizer paths, so the base Form always gets to
        ' perform its own cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button_ClearList As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_ListviewCompare As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_CompareDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox_AirflowUnit As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_PressureUnit As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox_Pressure As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Total As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Static As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The DoWork handler of a BackgroundWorker runs off the UI thread, so it must not touch these
    ''' controls directly without marshalling back to the UI thread.
    ''' </summary>
    Friend WithEvents BGW_ReadData As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox_density As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_AirDensity As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_AirDensity As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_ErPLevel As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_ErP2020 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ErPNA As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ErP2015 As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox_MaxSpeed As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Noise As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_Noise As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_MaxSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_MaxTemp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Temperature As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_MinTemp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_suctionT As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Altitude As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_Altitude As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_SearchInMemo As System.Windows.Forms.TextBox
    Friend WithEvents Button_SearchInMemo As System.Windows.Forms.Button
    Friend WithEvents RadioButton_StandardDensity As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox_Application As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Application As System.Windows.Forms.Label

    ''' <summary>
    ''' Both arrays are Nothing until some code assigns them, so callers must test for Nothing
    ''' before reading bounds or elements.
    ''' </summary>
    Public m_SearchResult() As Class_MZProduct.ProductInfoSearch
    Public m_CompareFanData() As Class_MZProduct.ProductAllData
    ''' <summary>
    ''' The mode starts at zero until it is set.
    ''' </summary>
    Public m_SelectingMode As Integer
    ''' <summary>
    ''' This field is private to Main's partial parts and starts as False.
    ''' </summary>
    Private m_MenuEnabled As Boolean
End Class
