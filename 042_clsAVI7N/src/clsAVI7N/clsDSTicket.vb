Namespace clsAVI7N
''' <summary>
''' Declares no members, so an instance offers only what Object provides.
''' </summary>
Public Class clsDSTicket

End Class
End Namespace
