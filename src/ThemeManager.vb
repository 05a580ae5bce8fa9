' Applies the app's light or dark look through Wpf.Ui and keeps it in line with the choice stored
' in CONFIG.Tema. RefreshCurrentTheme applies that choice. When the choice is the system theme,
' EscucharMensajes hooks a window's message loop. Windows theme and colour messages then run
' CheckTheme, which switches only when the applied theme disagrees with the system's. Each switch
' through EnableDark or EnableLight can notify the registered IThemeChangeListener objects, and an
' unknown system mode is treated as dark.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Interop
Imports System.Runtime.InteropServices
Imports WallAPI

Public Class ThemeManager

#Region "Propiedades"
    ''' <summary>
    ''' Filled by AddThemeChangedHandler and notified in registration order; nothing here removes
    ''' entries.
    ''' </summary>
    Private ThemeListeners As New List(Of IThemeChangeListener)

    Private hwnd As IntPtr
    Private hsource As HwndSource

    ''' <summary>
    ''' Message ids the hook reacts to; each of them leads to the same CheckTheme call.
    ''' </summary>
    Private WM_DWMCOMPOSITIONCHANGED As Integer = &H31E
    Private WM_THEMECHANGED As Integer = &H31A
    Private WM_DWMCOLORIZATIONCOLORCHANGED As Integer = &H320
    Private WM_STYLECHANGED As Integer = &H7D
    Private WM_SYSCOLORCHANGE As Integer = &H15

#End Region

#Region "Recargar Tema"
    ''' <summary>
    ''' Any CONFIG.Tema value other than light or dark falls through to following the system.
    ''' Passing False applies the theme without notifying listeners.
    ''' </summary>
    Public Sub RefreshCurrentTheme(ByVal CallListeners As Boolean)
        If CONFIG.Tema = TemaEnum.Claro.Id Then
            THEME_MANAGER.EnableLight(CallListeners)
        ElseIf CONFIG.Tema = TemaEnum.Oscuro.Id Then
            THEME_MANAGER.EnableDark(CallListeners)
        Else
            THEME_MANAGER.EnableSystem(CallListeners)
        End If
    End Sub

    Public Sub CheckTheme()
        If CONFIG.Tema = TemaEnum.Sistema.Id Then
            Dim modoSistema As Integer = SystemTheme.GetTheme
            ' Unknown counts as dark, matching EnableSystem. Switching only on a mismatch avoids
            ' reapplying and renotifying on every message, and each real switch does notify
            ' listeners.
            If (modoSistema = SystemThemeMode.Dark Or modoSistema = SystemThemeMode.Unknown) And IsLightEnabled() Then
                EnableDark()
            ElseIf modoSistema = SystemThemeMode.Light And IsDarkEnabled() Then
                EnableLight()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows Windows' theme while the window lives: CheckTheme runs on each of its theme and
    ''' colour messages.
    ''' </summary>
    Friend Sub EscucharMensajes(ventana As Window)
        ' The window needs a live handle. Before its source exists, Handle is IntPtr.Zero,
        ' FromHwnd returns Nothing, and AddHook fails.
        hwnd = New WindowInteropHelper(ventana).Handle
        hsource = HwndSource.FromHwnd(hwnd)
        hsource.AddHook(AddressOf ProcesarMensaje)
    End Sub

    Private Function ProcesarMensaje(hwnd As IntPtr, msg As Integer, wParam As IntPtr, lParam As IntPtr, ByRef handled As Boolean) As IntPtr
        If msg = WM_THEMECHANGED Or msg = WM_SYSCOLORCHANGE Or msg = WM_DWMCOLORIZATIONCOLORCHANGED Or
            msg = WM_DWMCOMPOSITIONCHANGED Or msg = WM_STYLECHANGED Then
            CheckTheme()
        End If
        ' handled stays False, so WPF and other hooks still process every message.
        Return IntPtr.Zero
    End Function

#End Region

#Region "Métodos de Comparación y Seteo"
    Public Function IsLightEnabled() As Boolean
        Return Wpf.Ui.Appearance.Theme.GetAppTheme = Wpf.Ui.Appearance.ThemeType.Light
    End Function

    Public Function IsDarkEnabled() As Boolean
        Return Wpf.Ui.Appearance.Theme.GetAppTheme = Wpf.Ui.Appearance.ThemeType.Dark
    End Function

    Public Sub EnableDark(Optional ByVal CallListeners As Boolean = True)
        Wpf.Ui.Appearance.Theme.Apply(Wpf.Ui.Appearance.ThemeType.Dark, Wpf.Ui.Appearance.BackgroundType.Mica, True, True)
        If CallListeners Then
            OnThemeChange()
        End If
    End Sub

    Public Sub EnableLight(Optional ByVal CallListeners As Boolean = True)
        Wpf.Ui.Appearance.Theme.Apply(Wpf.Ui.Appearance.ThemeType.Light, Wpf.Ui.Appearance.BackgroundType.Mica, True, True)
        If CallListeners Then
            OnThemeChange()
        End If
    End Sub

    Public Sub EnableSystem(Optional ByVal CallListeners As Boolean = True)
        Dim modoSistema As Integer = SystemTheme.GetTheme
        ' Unknown maps to dark, so this agrees with CheckTheme's decision.
        If modoSistema = SystemThemeMode.Dark Or modoSistema = SystemThemeMode.Unknown Then
            EnableDark(CallListeners)
        Else
            EnableLight(CallListeners)
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a new brush on each call: black text for the light theme and white for anything
    ''' else.
    ''' </summary>
    Friend Function GetTextColor() As Brush
        If IsLightEnabled() Then
            Return New SolidColorBrush(Colors.Black)
        Else
            Return New SolidColorBrush(Colors.White)
        End If
    End Function
#End Region

#Region "Listener"
    Friend Sub AddThemeChangedHandler(ByVal listener As IThemeChangeListener)
        ThemeListeners.Add(listener)
    End Sub

    ''' <summary>
    ''' An exception from one listener stops the remaining ones from being notified.
    ''' </summary>
    Public Sub OnThemeChange()
        For Each l As IThemeChangeListener In ThemeListeners
            l.OnThemeChange()
        Next
    End Sub
#End Region

End Class
