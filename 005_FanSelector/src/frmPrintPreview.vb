' Shows a DevExpress report in a preview window. Callers set Report and DocumentName before the
' form loads, because the viewer and the title are taken from them.
Imports DevExpress.XtraReports.UI
Public Class frmPrintPreview
    Private myReport As XtraReport
    Private myDocName As String

    Public Property Report() As XtraReport
        Get
            Return myReport
        End Get
        Set(ByVal value As XtraReport)
            myReport = value
            ' The viewer is bound to the report's printing system on every assignment, so setting
            ' Report to Nothing fails here.
            reportViewer.PrintingSystem = myReport.PrintingSystem

        End Set
    End Property

    Public Property DocumentName() As String
        Get
            Return myDocName
        End Get
        Set(ByVal value As String)
            myDocName = value
        End Set
    End Property

    Private Sub frmPrintPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title is read only once, at Load, so later changes to DocumentName do not reach the
        ' caption.
        Me.Text = myDocName
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub
End Class
