Namespace My

    ''' <summary>
    ''' The My.Settings property that the forms read, and a save that keeps string settings still at
    ''' their defaults: under Mono a save writes those as empty, and the next start then fails on an
    ''' empty profile folder.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.TeldeVan.ToolSetup.My.MySettings
            Get
                Return Global.TeldeVan.ToolSetup.My.MySettings.Default
            End Get
        End Property

    End Module

    Partial Friend NotInheritable Class MySettings

        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving

            For Each spv As System.Configuration.SettingsPropertyValue In PropertyValues
                spv.PropertyValue = spv.PropertyValue
            Next spv

        End Sub

    End Class

End Namespace
