''' <summary>
''' Lists five menu choices: wide view, images, sets, library and themes.
''' </summary>
Public Enum menuToShow
    WideView
    images
    sets
    library
    themes
End Enum
