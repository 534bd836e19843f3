Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' The last auto ID given to a series; AddNewSeries counts it up.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NumRecs() As Integer
            Get
                Return CType(Me("NumRecs"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NumRecs") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Pulltest.My.MySettings
            Get
                Return Global.Pulltest.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
