' Declares the part of a Windows Forms form class that holds its controls and state: toolbar
' buttons from a DevExpress bar, DevExpress label controls, plain WinForms labels, a check box and
' a panel, plus a public fan object, a drives object and a loading flag. Because the class is
' Partial, other Partial declarations of frmTechnical can add members that use these fields.
Option Explicit On

Imports DevExpress.XtraTreeList
Imports DevExpress.XtraPrinting
Imports System.Security.Permissions
Imports DevExpress.Utils
Imports Drabetec.Cheetah2.ObnoNia
Imports Drabetec.Cheetah2.ObnoNia.General
Imports Drabetec.Cheetah2.ObnoNia.Specification
Imports Drabetec.Cheetah2.ObnoNia.Common
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTechnical
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets methods of this class bind to these buttons' events through Handles
    ''' clauses, and assigning a new object to the field moves those bindings to it.
    ''' </summary>
    Friend WithEvents btnCopyPerformancePoints As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCopyDimensions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCopySpectrum As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lblPeakTotalEfficiency As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPeakTotalEfficiencyValue As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRequiredAirVolume As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRequiredPressure As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRequiredAirVolumeValue As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRequiredPressureValue As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Unlike the LabelControl fields above, these are standard System.Windows.Forms types, so
    ''' their behaviour and appearance follow WinForms rather than DevExpress.
    ''' </summary>
    Friend WithEvents lblCentreDistance As Label
    Friend WithEvents chkShowSelectedPitchangleOnly As CheckBox
    Friend WithEvents lblFanMotorEfficiency As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFanMotorEfficiencyValue As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblErPCompliance As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnErPCalculation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pnlErP As Panel
    ''' <summary>
    ''' Each ErP ...Value label has a matching caption label of the same name without the Value
    ''' suffix, declared below.
    ''' </summary>
    Friend WithEvents lblERPSRValue As Label
    Friend WithEvents lblERPRPMValue As Label
    Friend WithEvents lblERPPaValue As Label
    Friend WithEvents lblERPm3hValue As Label
    Friend WithEvents lblERPkWValue As Label
    Friend WithEvents lblERPREFValue As Label
    Friend WithEvents lblERPMarcaValue As Label
    Friend WithEvents lblErPVSDValue As Label
    Friend WithEvents lblErPNValue As Label
    Friend WithEvents lblErPECValue As Label
    Friend WithEvents lblErPMCValue As Label
    Friend WithEvents lblErPnpcValue As Label
    Friend WithEvents lblERPSR As Label
    Friend WithEvents lblERPRPM As Label
    Friend WithEvents lblERPPa As Label
    Friend WithEvents lblERPm3h As Label
    Friend WithEvents lblERPkW As Label
    Friend WithEvents lblERPREF As Label
    Friend WithEvents lblERPMarca As Label
    Friend WithEvents lblErPVSD As Label
    Friend WithEvents lblErPN As Label
    Friend WithEvents lblErPEC As Label
    Friend WithEvents lblErPMC As Label
    Friend WithEvents lblErPnpc As Label
    Friend WithEvents lblDrawingDebug As Label

    ''' <summary>
    ''' Public, so code outside the form can assign the fan directly. Until something does, it is
    ''' Nothing.
    ''' </summary>
    Public myFan As RALVOTROFan
    Private drives As Drabetec.Cheetah2.ObnoNia.Drives

    ''' <summary>
    ''' Like any Boolean field, it starts as False.
    ''' </summary>
    Private loadingFan As Boolean

End Class
