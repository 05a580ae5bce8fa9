Imports System.Runtime.InteropServices

Namespace Global.DevWilson
    Public Class ScreenSize
        <DllImport("user32.dll")>
        Private Shared Function GetSystemMetrics(indice As Integer) As Integer
        End Function

        ''' <summary>
        ''' The primary screen in pixels (SM_CXSCREEN, SM_CYSCREEN).
        ''' </summary>
        Public Shared Function GetScreenSize() As System.Drawing.Size
            Return New System.Drawing.Size(GetSystemMetrics(0), GetSystemMetrics(1))
        End Function
    End Class

    Public Class ImageHeader
        ''' <summary>
        ''' An image's size read from its header alone.
        ''' </summary>
        Public Shared Function GetDimensions(path As String) As System.Drawing.Size
            Dim info = SixLabors.ImageSharp.Image.Identify(path)
            Return New System.Drawing.Size(info.Width, info.Height)
        End Function
    End Class
End Namespace
