Namespace Global.WallAPI
    Public Enum SystemThemeMode
        Light
        Dark
        Unknown
    End Enum

    Public Class SystemTheme
        ''' <summary>
        ''' The Windows apps theme (AppsUseLightTheme); Unknown when the registry can't be read.
        ''' </summary>
        Public Shared Function GetTheme() As SystemThemeMode
            Try
                Dim valor As Object = Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Themes\Personalize", "AppsUseLightTheme", Nothing)
                ' With a default of Nothing, a missing key and a missing value both come back as
                ' Nothing.
                If valor Is Nothing Then Return SystemThemeMode.Unknown
                ' A stored 0 means dark apps; any other number counts as light.
                Return If(CInt(valor) = 0, SystemThemeMode.Dark, SystemThemeMode.Light)
            Catch ex As Exception
                ' CInt throws on a value that isn't a number, so such an entry also ends here as
                ' Unknown.
                Return SystemThemeMode.Unknown
            End Try
        End Function
    End Class
End Namespace
