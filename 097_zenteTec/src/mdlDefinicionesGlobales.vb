''' <summary>
''' The connection, catalogues and data objects that the receivables screens (ucAbonosYProductos,
''' ucCXCobrar) name and do not declare; ucAbonosYProductos's properties set the first three.
''' </summary>
Module mdlDefinicionesGlobales
    Public pServidor As String
    Public pBaseDeDatos As String
    Public pDGyCP As DataSet
    Public oMantCXC As New clsALVIVIO.clsMantCXC
    Public oMantPagos As New clsALVIVIO.clsMantPagos
    Public oMantOpCaja As New clsALVIVIO.clsMantOpCaja
    Public oMantClientes As New clsAVI7N.clsMantClientes
    Public oConsSAT As New clsGARLERA7N.clsConsCatSAT
    Public oRollBackFactPPD As New clsAVI7N.clsRollBackFactura40
    Public oFactura40PPD As clsFactura.clsFactura40PPD
    Public oImpNota As clsImprimirNota.clsImprimirNota
    Public oImpCompP As clsImprimirComprobantePago.clsImprimirComprobantePago
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
End Module
