' Declares an empty class in this namespace, with no members or behavior.
Namespace clsAVI7N
Public Class clsMantAVI7

End Class
End Namespace
