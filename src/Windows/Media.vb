' Empty internal class with no members, declared in the Windows namespace.
Namespace Windows
Friend Class Media

End Class
End Namespace
