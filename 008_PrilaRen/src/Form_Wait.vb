''' <summary>
''' Shows a wait animation: on load it moves to m_Location, fits its size to the picture box and
''' starts the timer, whose ticks cycle through four resource images.
''' </summary>
Public Class Form_Wait
    Public m_Location As New Point
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Static i As Integer = 0
        Static pic(4) As System.Drawing.Image

        If pic(0) Is Nothing Then
            pic(0) = My.Resources.ANI1
            pic(1) = My.Resources.ANI2
            pic(2) = My.Resources.ANI3
            pic(3) = My.Resources.ANI4
        End If

        Me.PictureBox1.Image = pic(i)
        ' Wraps index 3 back to 0, so the fifth array slot is never used.
        i = (i + 1) Mod 4
    End Sub
    Private Sub Form_Wait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = m_Location
        Me.Width = Me.PictureBox1.Width
        Me.Height = Me.PictureBox1.Height
        Timer1.Start()
    End Sub
    Public Sub SetForControl(Window As Control)
        ' For example, a 400x300 control and a 100x50 form give (150,125).
        Me.Location = New Point((Window.Width - Me.Width) / 2, (Window.Height - Me.Height) / 2)
        Application.DoEvents()
    End Sub

End Class
