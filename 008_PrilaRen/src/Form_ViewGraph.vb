''' <summary>
''' Shows one library image and its description (Form_PicSelect, "view description").
''' </summary>
Public Class Form_ViewGraph
    ''' <summary>
    ''' The caller sets both fields before showing the form; Load reads them only once, so later
    ''' changes are not displayed.
    ''' </summary>
    Public m_GraphFile As String
    Public m_GraphDesc As String

    Private Sub Form_ViewGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions are looked up through LangConv by form name and string ID.
        Me.Text = Class_LanguageString.LangConv("Form_ViewGraph", "1751", "")
        Me.Label_Desc.Text = Class_LanguageString.LangConv("Form_ViewGraph", "1752", "")
        Me.Button_OK.Text = Class_LanguageString.LangConv("Form_ViewGraph", "1753", "")

        ' An empty path or a file missing from disk shows the built-in None image instead.
        If m_GraphFile <> "" AndAlso IO.File.Exists(m_GraphFile) Then
            Class_Function.SetImg(PictureBox_Graph, m_GraphFile)
        Else
            PictureBox_Graph.Image = My.Resources.None
        End If
        TextBox_Desc.Text = m_GraphDesc
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub
End Class
