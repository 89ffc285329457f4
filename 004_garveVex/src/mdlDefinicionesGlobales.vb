''' <summary>
''' The part's shared data objects, the session's server and database, the catalogue data set
''' (pDGyCP) and the default currency's values that ObtenerMonedaPredeterminada reads into pMON…pVPM.
''' </summary>
Public Module mdlDefinicionesGlobales
    Public gServidor As String = Nothing
    Public gBaseDeDatos As String = Nothing
    Public pDGyCP As DataSet = Nothing
    Public Const vbEsc As Char = ChrW(27)
    Public pMON, pDES, pDEC, pPVAR, pIVIG, pFVIG, pVDC, pVDV, pVPM As Object
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
    Public oMantCompras As New clsALVIVIO.clsMantCompras
    Public oMantProductos As New clsAVI7N.clsMantProductos
    Public oMantProductosL As New clsAVI7NL.clsMantProductos
    Public oMantPedidos As New clsAVI7N.clsMantPedidos
    Public oMantListasDePrecios As New clsAVI7N.clsMantListasDePrecios
    Public oMantPorcentajesBase As New clsALVIVIO.clsMantPorcentajesBase
End Module

Namespace Global.clsGARLERA7N
    ''' <summary>The order capture processes (089's ucPedidos: 2 adds an order, 3 changes it).</summary>
    Public Enum ProcesoDeOperacion
        AltaPedido = 2
        ModificacionPedido = 3
    End Enum
End Namespace
