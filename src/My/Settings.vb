Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono は読んだだけの既定値を空のまま保存するので、保存の前に各値を設定し直す
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            ' Reading each PropertyValue loads its default and writing it back marks it changed,
            ' so the save includes values never set.
            For Each v As System.Configuration.SettingsPropertyValue In PropertyValues
                v.PropertyValue = v.PropertyValue
            Next
        End Sub
    End Class
End Namespace
