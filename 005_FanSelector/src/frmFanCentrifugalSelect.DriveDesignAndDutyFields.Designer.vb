Partial Class frmFanCentrifugalSelect
    Inherits System.Windows.Forms.Form

    Friend WithEvents radExtra As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents radMedium As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents radHeavy As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpDrive As DevExpress.XtraEditors.GroupControl
    Friend WithEvents radDirect As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents radBelt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents radNone As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpDesign As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tblDesign As TableLayoutPanel
    Friend WithEvents btnSingleScroll As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnTwinFrame As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnTwinScroll As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnSingleFrame As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnSingleSupport As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnSmokespill As DevExpress.XtraEditors.CheckButton
    Friend WithEvents grpArrangement As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnPositionW As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnPositionZ As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnBareShaft As DevExpress.XtraEditors.CheckButton
    Friend WithEvents grpOptions As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtAltitude As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents txtTemp As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblAltitudeUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAltitude As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTemperatureUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTemperature As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpFanDuty As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnSelectDefault As System.Windows.Forms.Button
    Friend WithEvents cmbPressureUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbVolumeUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblVelocityPressureValue As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVelocityValue As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAdvisedVelocityPressure As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAdvisedVelocity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPressure As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVolume As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtVolume As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents txtPressure As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents grpMinClass As DevExpress.XtraEditors.GroupControl
    Friend WithEvents radClassIII As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents radClassII As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents radClassI As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpPressure As DevExpress.XtraEditors.GroupControl
    Friend WithEvents radPressureType As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents grpOutletBasis As DevExpress.XtraEditors.GroupControl
    Friend WithEvents radOutlet As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents grpSoundCorrection As DevExpress.XtraEditors.GroupControl
    Friend WithEvents radPropergationType As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lblSoundDistanceUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDBA As DevExpress.XtraEditors.LabelControl

End Class
