''' <summary>
''' Reports exceptions nobody caught: each is written to the trace listeners (category
''' "Exception") with its stack trace. Made once by My.Application.
''' </summary>
Public Class clsExceptionReporter

    Public Sub New()
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf Report
    End Sub

    Private Sub Report(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        Trace.WriteLine(e.ExceptionObject.ToString(), "Exception")
    End Sub

End Class
