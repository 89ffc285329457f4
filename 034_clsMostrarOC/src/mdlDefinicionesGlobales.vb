''' <summary>
''' The connection values the report forms copy before their data calls (SVR = pSVR, BDD = pBDD).
''' </summary>
Module mdlDefinicionesGlobales
    Public SVR As String = ""
    Public BDD As String = ""
End Module
