Imports Drabetec.Cheetah2.Constants

''' <summary>
''' Selection screen of the axial fan groups (opened for an "AXIAL" group from the product
''' groups and the fan type selection): the group and duty it is opened with.
''' </summary>
Public Class frmFanAxialSelect
    Inherits System.Windows.Forms.Form

    Public FanGroupId As String
    Public FanGroupCategory As Integer
    Public Volume As Double
    Public Pressure As Double
    Public VolumeUnit As Integer
    Public PressureUnit As Integer
    Public PressureType As PressureType

    Friend WithEvents lblFanGroup As New Label With {.Name = "lblFanGroup", .Location = New Point(12, 12), .AutoSize = True}
    Friend WithEvents lblDuty As New Label With {.Name = "lblDuty", .Location = New Point(12, 40), .AutoSize = True}

    Public Sub New()
        Controls.AddRange(New Control() {lblFanGroup, lblDuty})
        Name = "frmFanAxialSelect"
        Text = "Axial Fan Selection"
    End Sub

    Public Sub SetFanGroups(ByVal FanGroupId As String, ByVal FanGroupCategory As Integer)
        Me.FanGroupId = FanGroupId
        Me.FanGroupCategory = FanGroupCategory
        lblFanGroup.Text = FanGroupId
    End Sub

    Public Sub SetDuty(ByVal Volume As Double, ByVal Pressure As Double, ByVal VolumeUnit As Integer, ByVal PressureUnit As Integer, ByVal PressureType As PressureType)
        Me.Volume = Volume
        Me.Pressure = Pressure
        Me.VolumeUnit = VolumeUnit
        Me.PressureUnit = PressureUnit
        Me.PressureType = PressureType
        lblDuty.Text = String.Format("{0} {1} / {2} {3}", Volume, Drabetec.Cheetah2.Conversion.VolumeUnitToString(CType(VolumeUnit, VolumeUnit)), Pressure, Drabetec.Cheetah2.Conversion.PressureUnitToString(CType(PressureUnit, PressureUnit), Nothing))
    End Sub

    Private Sub frmFanAxialSelect_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub

End Class
