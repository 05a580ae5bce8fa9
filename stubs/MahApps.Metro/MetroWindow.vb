' Stand-in for the MahApps.Metro library, which NuGet does not serve here: only the window that
' SyncWindow uses, as a plain WPF window.
Imports System.Windows.Markup

<Assembly: XmlnsDefinition("http://metro.mahapps.com/winfx/xaml/controls", "MahApps.Metro.Controls")>

Namespace MahApps.Metro.Controls
    Public Class MetroWindow
        Inherits System.Windows.Window
    End Class
End Namespace
