Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Under Mono a collection that came from its default value stays marked as the default, so
        ''' the bookmarks that Form1 adds to it in place would never be written. Setting each
        ''' collection once after loading makes it a value of its own.
        ''' </summary>
        Private Sub MySettings_SettingsLoaded(ByVal sender As Object, ByVal e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            setBMName = setBMName
            setBMUrl = setBMUrl
            setBMCount = setBMCount
        End Sub

    End Class

End Namespace
