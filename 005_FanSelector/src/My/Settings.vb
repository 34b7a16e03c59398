Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' The connection string the fan database is opened with. Setting it hands it on to the
        ''' library that holds the database (013), whose adapters read it from there.
        ''' </summary>
        Public Property OverrideConnectionString() As String
            Get
                Return Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.OverrideConnectionString
            End Get
            Set(ByVal value As String)
                Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.OverrideConnectionString = value
            End Set
        End Property

    End Class

End Namespace
