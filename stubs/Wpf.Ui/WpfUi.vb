' Stand-in for the Wpf.Ui (WPF UI) library, which NuGet does not serve here: only the window,
' title bar, icon and theme members that BririLio calls, as plain WPF.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Markup
Imports System.Windows.Media

<Assembly: XmlnsDefinition("http://schemas.lepo.co/wpfui/2022/xaml", "Wpf.Ui.Controls")>

Namespace Wpf.Ui.Controls
    ''' <summary>
    ''' A window whose background and text follow the applied theme.
    ''' </summary>
    Public Class UiWindow
        Inherits Window

        Public Property ExtendsContentIntoTitleBar As Boolean

        Public Sub New()
            SetResourceReference(BackgroundProperty, "ApplicationBackgroundBrush")
            SetResourceReference(ForegroundProperty, "TextFillColorPrimaryBrush")
        End Sub
    End Class

    ''' <summary>
    ''' A bar that shows the title of its window, or its own Title when set.
    ''' </summary>
    Public Class TitleBar
        Inherits TextBlock

        Public Shared ReadOnly TitleProperty As DependencyProperty = DependencyProperty.Register("Title", GetType(String), GetType(TitleBar),
            New PropertyMetadata(Nothing, Sub(barra, e) CType(barra, TitleBar).Text = e.NewValue))

        Public Property Title As String
            Get
                Return GetValue(TitleProperty)
            End Get
            Set(value As String)
                SetValue(TitleProperty, value)
            End Set
        End Property

        Protected Overrides Sub OnInitialized(e As EventArgs)
            MyBase.OnInitialized(e)
            Padding = New Thickness(8, 4, 8, 4)
            Dim w = Window.GetWindow(Me)
            If w IsNot Nothing AndAlso String.IsNullOrEmpty(Text) Then SetBinding(TextProperty, New Data.Binding("Title") With {.Source = w})
        End Sub
    End Class

    ''' <summary>
    ''' Shows its symbol as a glyph.
    ''' </summary>
    Public Class SymbolIcon
        Inherits TextBlock

        Private _symbol As Common.SymbolRegular

        Public Property Symbol As Common.SymbolRegular
            Get
                Return _symbol
            End Get
            Set(value As Common.SymbolRegular)
                _symbol = value
                Text = If(value = Common.SymbolRegular.CaretDown16, "▾", "▸")
            End Set
        End Property
    End Class
End Namespace

Namespace Wpf.Ui.Common
    Public Enum SymbolRegular
        CaretRight16
        CaretDown16
    End Enum
End Namespace

Namespace Wpf.Ui.Appearance
    Public Enum ThemeType
        Unknown
        Dark
        Light
    End Enum

    Public Enum BackgroundType
        None
        Mica
    End Enum

    Public Module Theme
        Private _actual As ThemeType = ThemeType.Unknown

        ''' <summary>
        ''' Records the theme and sets the application's text and background brushes for it. The
        ''' check boxes, radio buttons, labels and lists, whose own style fixes their colours, take
        ''' the theme's text brush, and the lists its background too.
        ''' </summary>
        Public Sub Apply(tema As ThemeType, fondo As BackgroundType, actualizarAcento As Boolean, forzar As Boolean)
            _actual = tema
            If Application.Current IsNot Nothing Then
                Dim recursos As ResourceDictionary = Application.Current.Resources
                recursos("TextFillColorPrimaryBrush") = New SolidColorBrush(If(tema = ThemeType.Dark, Colors.White, Colors.Black))
                recursos("ApplicationBackgroundBrush") = New SolidColorBrush(If(tema = ThemeType.Dark, Color.FromRgb(32, 32, 32), Colors.White))
                For Each tipo In {GetType(CheckBox), GetType(RadioButton), GetType(Label), GetType(ListBox), GetType(ListView)}
                    Dim estilo As New Style(tipo)
                    estilo.Setters.Add(New Setter(Control.ForegroundProperty, New DynamicResourceExtension("TextFillColorPrimaryBrush")))
                    If GetType(ListBox).IsAssignableFrom(tipo) Then
                        estilo.Setters.Add(New Setter(Control.BackgroundProperty, New DynamicResourceExtension("ApplicationBackgroundBrush")))
                    End If
                    recursos(tipo) = estilo
                Next
            End If
        End Sub

        Public Function GetAppTheme() As ThemeType
            Return _actual
        End Function
    End Module
End Namespace
