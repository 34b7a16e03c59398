''' <summary>
''' Debug window: the fans a selection rejected and why (frmFanCentrifugalSelect, shown while the
''' setting ShowDebug is on).
''' </summary>
Public Class frmDebug
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstDebug As New System.Windows.Forms.ListBox

    Public Sub New()
        lstDebug.Name = "lstDebug"
        lstDebug.Dock = DockStyle.Fill
        lstDebug.HorizontalScrollbar = True
        Controls.Add(lstDebug)
        Name = "frmDebug"
        Text = "Debug"
        ClientSize = New Size(600, 300)
    End Sub

End Class
