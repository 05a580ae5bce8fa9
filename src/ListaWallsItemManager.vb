''' <summary>
''' Handles remove and set actions from wallpaper list items and supplies the remove text.
''' </summary>
Public Interface ListaWallsItemManager

    Sub OnClickRemover(ByVal item As ListaWallsItem)
    Function GetTextoRemover() As String
    Sub OnClickEstablecer(ByVal wall As Wallpaper)
End Interface
