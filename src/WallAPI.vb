Namespace Global.WallAPI
    Public Enum SystemTemeMode
        Light
        Dark
        Unknown
    End Enum

    Public Class SystemTheme
        ''' <summary>
        ''' The Windows apps theme (AppsUseLightTheme); Unknown when the registry can't be read.
        ''' </summary>
        Public Shared Function GetTheme() As SystemTemeMode
            Try
                Dim valor As Object = Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Themes\Personalize", "AppsUseLightTheme", Nothing)
                If valor Is Nothing Then Return SystemTemeMode.Unknown
                Return If(CInt(valor) = 0, SystemTemeMode.Dark, SystemTemeMode.Light)
            Catch ex As Exception
                Return SystemTemeMode.Unknown
            End Try
        End Function
    End Class
End Namespace
