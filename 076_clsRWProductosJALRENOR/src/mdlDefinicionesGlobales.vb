Imports clsAVI7N
Imports EVal = clsAVI7N
Imports clsAVI7N.clsMantImpuestos
Imports clsAVI7N.clsMantListasDePrecios

''' <summary>
''' Holds shared instances of the price-list and tax maintenance classes that the form calls, plus
''' untyped database and server names.
''' </summary>
Module mdlDefinicionesGlobales
    Public pBDD = Nothing
    Public pSVR = Nothing
    Public oMantListasDePrecios As New clsMantListasDePrecios
    Public oMantImpuestos As New clsMantImpuestos

End Module
