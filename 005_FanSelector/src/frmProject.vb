Imports Drabetec.Cheetah2.ObnoNia

''' <summary>
''' The project: the fans added from the selection and technical screens.
''' </summary>
Public Class frmProject
    Inherits System.Windows.Forms.Form

    Public Project As New Project

    Friend WithEvents lstFans As New System.Windows.Forms.ListBox

    Public Sub New()
        lstFans.Name = "lstFans"
        lstFans.Dock = DockStyle.Fill
        Controls.Add(lstFans)
        Name = "frmProject"
        Text = "Project"
    End Sub

    Public Sub AddFan(ByVal Fan As RALVOTROFan)
        Project.Add(Fan)
        lstFans.Items.Add(Fan.FullDescription)
    End Sub

    Private Sub frmProject_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub

End Class
