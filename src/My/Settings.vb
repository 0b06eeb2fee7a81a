Namespace My

    ''' <summary>
    ''' Mono's workarounds for the generated settings (Settings.Designer.vb).
    ''' </summary>
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Names are matched without regard to case, as on .NET Framework: Options reads settings
        ''' by control name ("showAway" for ShowAway). Mono matches them exactly.
        ''' </summary>
        Default Public Overrides Property Item(ByVal propertyName As String) As Object
            Get
                Return MyBase.Item(settingName(propertyName))
            End Get
            Set(ByVal value As Object)
                MyBase.Item(settingName(propertyName)) = value
            End Set
        End Property

        Private Function settingName(ByVal name As String) As String
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                If String.Equals(p.Name, name, Global.System.StringComparison.OrdinalIgnoreCase) Then Return p.Name
            Next
            Return name
        End Function

        ''' <summary>
        ''' Under Mono, Save writes an empty value for every setting not assigned in this run, and
        ''' Reset resets only the settings already read; each setting is assigned its own value
        ''' first, so both cover all of them.
        ''' </summary>
        Public Overrides Sub Save()
            touchAll()
            MyBase.Save()
        End Sub

        Public Shadows Sub Reset()
            touchAll()
            MyBase.Reset()
        End Sub

        Private Sub touchAll()
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                MyBase.Item(p.Name) = MyBase.Item(p.Name)
            Next
        End Sub
    End Class
End Namespace
