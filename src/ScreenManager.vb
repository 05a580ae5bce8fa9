' Detects whether the foreground window covers the whole screen. ScreenInitialize must run first
' to cache the desktop and shell window handles. HayProgramaEnFullScreen then skips those two
' windows, so the desktop is never reported as full screen. It compares the foreground window's
' width and height with the screen size from DevWilson.ScreenSize, ignoring position. Handles are
' kept as 32-bit Integer values.
Imports System.Runtime.InteropServices

''' <summary>
''' Modulo estático ScreenManager 
''' Esta clase maneja la tarea de detectar si hay una aplicación en pantalla completa.
''' </summary>
Friend Module ScreenManager
    ''' <summary>
    ''' Both stay 0 until ScreenInitialize runs, and until then they exclude nothing beyond the zero
    ''' handle already rejected.
    ''' </summary>
    Private DesktopHandle As Integer
    Private ShellHandle As Integer

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Function GetForegroundWindow() As Integer
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Function GetDesktopWindow() As Integer
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Function GetShellWindow() As Integer
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Function GetWindowRect(ByVal hwnd As Integer, ByRef lpRect As RECT) As Integer
    End Function

    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Public Sub ScreenInitialize()
        DesktopHandle = GetDesktopWindow()
        ShellHandle = GetShellWindow()
    End Sub

    Public Function HayProgramaEnFullScreen() As Boolean
        Dim result As Boolean = False
        Dim hWnd As Integer = GetForegroundWindow()
        If hWnd <> 0 Then
            If hWnd <> 0 And hWnd <> DesktopHandle And hWnd <> ShellHandle Then
                Dim appBounds As RECT
                ' The return value is ignored. If the call fails, appBounds stays zeroed, and its
                ' 0x0 size never matches a real screen.
                GetWindowRect(hWnd, appBounds)
                Dim bounds As System.Drawing.Size = DevWilson.ScreenSize.GetScreenSize
                ' Example: on a 1920x1080 screen, a window spanning (0,0) to (1920,1080) measures
                ' 1080 by 1920 and counts as full screen; any smaller window does not.
                If appBounds.Bottom - appBounds.Top = bounds.Height And appBounds.Right - appBounds.Left = bounds.Width Then
                    result = True
                End If
            End If
        End If
        Return result
    End Function
End Module
