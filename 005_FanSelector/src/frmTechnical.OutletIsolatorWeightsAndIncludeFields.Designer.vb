Partial Class frmTechnical
    Inherits System.Windows.Forms.Form

#Region "Components"
    Friend WithEvents btnNRNoiseInfo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblRequirements As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOutletType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnOutletTypeInfo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblDistanceToListenerUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDistanceToListener As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSoundReachingOutletPC As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSoundReachingOutlet As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnSelect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblTotalWeightUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightOtherUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightMotorPulleyUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightFanPulleyUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightFanBaseUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightMotorUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightBareFanUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMotorSpeedUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFanSpeedUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMinimumDeflectionUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDistributingFrequencyUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDaaUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBaseLengthUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotalWeight As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightOthers As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightMotorPulley As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightFanPulley As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightFanBase As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightMotor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWeightBareFan As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMotorFrame As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMotorSpeed2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFanSpeed2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMinimumDeflection As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDistributingFrequency As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDaa As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTotalWeight As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtWeightOthers As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtWeightMotorPulley As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtWeightFanPulley As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtWeightFanBase As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtWeightMotor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtWeightBareFan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtIsolatorMotorFrame As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtIsolatorMotorSpeed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtIsolatorFanSpeed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMinDeflection As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDisturbingFreq As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDaa As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBaseLength As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblBaseLength As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkUseIsolatedPositions As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMakeUserChanges As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblReqEfficiencyUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRequiredEfficiency As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRequiredEfficiency As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpInclude As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkInletVaneControl As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkInletProtectionNet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkOutletFlexibleDuct As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkInletFlexibleDuct As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMotorCover As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkOutletFlange As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkInletFlange As DevExpress.XtraEditors.CheckEdit
#End Region

End Class
