''' <summary>
''' Callback contract with a single notification raised on theme change.
''' </summary>
Public Interface IThemeChangeListener
    Sub OnThemeChange()
End Interface
