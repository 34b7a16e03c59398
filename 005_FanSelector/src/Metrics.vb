''' <summary>
''' Usage metrics: what the user selected, viewed, added to a project or printed, recorded under
''' the metrics profile (setting MetricsProfile). Records go to the trace listeners (category
''' "Metrics"), one line each: time, profile, element type and data.
''' </summary>
Public Class Metrics

    Public Enum ElementType
        Selection
        FanView
        FanAddedToProject
        Print
    End Enum

    Public Shared Sub Record(ByVal Element As ElementType, ByVal Data As String)
        Trace.WriteLine(String.Join(vbTab, Date.Now.ToString("s"), My.Settings.MetricsProfile, Element.ToString(), Data), "Metrics")
    End Sub

End Class
