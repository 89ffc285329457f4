''' <summary>
''' Holder of the central servers' hidden connection data (GetCCG3S, and the key parts GetG3S and
''' GetBELTAVEL). The hidden constants are not part of this build: every member answers an empty
''' text, so the central licence and stamp-package connections built from them cannot open and
''' those checks refuse.
''' </summary>
Public Class clsSyraLor
    Public Function GetCCG3S() As String
        Return ""
    End Function
    Public Function GetG3S() As String
        Return ""
    End Function
    Public Function GetBELTAVEL() As String
        Return ""
    End Function
End Class
