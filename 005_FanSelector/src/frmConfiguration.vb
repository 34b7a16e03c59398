' Holds the designer-managed part of a settings window: its constructor, its disposal and the
' controls it shows, each kept as a field. The constructor builds every control through
' InitializeComponent, so none of the control fields may be used before it returns. Dispose
' releases the shared components container and then the base form, in that order. The two private
' fields at the top carry state for other parts of the class.
Imports Drabetec.Cheetah2
Imports DevExpress.XtraEditors.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB runs field initializers at the start of the constructor, so this flag is already False
    ''' before InitializeComponent creates any control.
    ''' </summary>
    Private ComboChange As Boolean = False
    ''' <summary>
    ''' Until something assigns it, this holds the enum's default value.
    ''' </summary>
    Private OldDistanceUnit As Constants.DistanceUnit

    ''' <summary>
    ''' InitializeComponent must be the first call, since it creates and lays out all the control
    ''' fields below.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed objects are released only when disposing is True, meaning Dispose was called
            ' explicitly; components stays Nothing when the designer added nothing to the
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if releasing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class attach to these controls' events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents lblChartScaleType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpMotorSelection As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblMotorBrand As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblHz As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPressureType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbPressureType As DevExpress.XtraEditors.ComboBoxEdit
    ''' <summary>
    ''' The unit pickers are lookup editors that choose from a bound list, while the pressure,
    ''' update and pitch pickers are combo boxes with their own item lists.
    ''' </summary>
    Friend WithEvents cmbPowerUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblPowerUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbVelocityUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblVelocityUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpOutputOptions As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblMaxDutyUnit As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' The duty and tip speed inputs are calculator editors for numeric entry, each paired with a
    ''' label showing its unit.
    ''' </summary>
    Friend WithEvents calMaxDuty As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblMaxDuty As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMinDutyUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents calMinDuty As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblMinDuty As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents CustomPanel4 As CustomPanel.CustomPanel
    Friend WithEvents CustomPanel1 As CustomPanel.CustomPanel
    Friend WithEvents lblConfiguration As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkNonStandard As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkShowDebug As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpProgramUpdates As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmbUpdateMode As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblUpdateMode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPitchMode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbPitchMode As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents grpDebug As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblMaximumTipSpeedUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents calMaximumTipSpeed As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents chkMaximumTipSpeed As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnExportLanguages As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnImportLanguage As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' The licence labels are plain Windows Forms labels rather than the editor labels used
    ''' elsewhere on the form.
    ''' </summary>
    Friend WithEvents lblLicenceClassLabel As System.Windows.Forms.Label
    Friend WithEvents lblLicenceStatusLabel As System.Windows.Forms.Label
    Friend WithEvents lblLicenceClass As System.Windows.Forms.Label
    Friend WithEvents btnChangeLicence As DevExpress.XtraEditors.SimpleButton

End Class
