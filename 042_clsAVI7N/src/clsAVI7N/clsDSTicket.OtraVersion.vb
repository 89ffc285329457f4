' Declares clsDSTicket with no members; it exposes only what Object provides.
Namespace clsAVI7N
Public Class clsDSTicket

End Class
End Namespace
