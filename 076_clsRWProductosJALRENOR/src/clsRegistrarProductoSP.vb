''' <summary>
''' Collects one price-list row of a product (095's ucCapturarPrecios) and hands it to the
''' background writers: the price to frmWProductosJALRENOR, the list's taxes to
''' frmWImpuestosJALRENOR. Nothing is saved until RegrabarRegistro is set to True.
''' </summary>
Public Class clsRegistrarProductoSP
    ''' <summary>
    ''' Each instance creates its own pair of writer forms with the object and reuses them on every
    ''' save.
    ''' </summary>
    Dim frmWP As New frmWProductosJALRENOR
    Dim frmWI As New frmWImpuestosJALRENOR

    Public BDD As String = Nothing
    Public SVR As String = Nothing
    Public IdCompraE As Integer = 0
    Public IdCompraD As Integer = 0
    Public Lista As Integer = 0
    Public PrecioDeVenta As Decimal = 0
    Public Moneda As String = Nothing
    Public TipoCambio As Decimal = 1
    Public Descuento As Decimal = 0
    Public HastaAgotarExistencias As Boolean = False
    Public FechaInicio As Object = Nothing
    Public FechaFin As Object = Nothing
    Public ValorEnPuntos As Decimal = 0
    Public CantidadInicialParaPrecio As Decimal = 0
    Public CantidadFinalParaPrecio As Decimal = 0
    ''' <summary>
    ''' The list's tax arrays are passed on untouched to frmWImpuestosJALRENOR. The price writer
    ''' does not receive them.
    ''' </summary>
    Public ArrPorIR As Object = Nothing
    Public ArrPorIT As Object = Nothing

    ''' <summary>
    ''' Setting False does nothing. Each True runs one full save, so setting it twice writes twice.
    ''' </summary>
    Public WriteOnly Property RegrabarRegistro() As Boolean
        Set(ByVal Value As Boolean)
            If Value Then RegrabarProcesoRegistro()
        End Set
    End Property

    ''' <summary>
    ''' The price writer is filled and run before the tax writer. Both get the same database,
    ''' server, purchase ids and list, so their rows belong to one price-list entry.
    ''' </summary>
    Private Sub RegrabarProcesoRegistro()
        With frmWP
            .BDD = BDD
            .SVR = SVR
            .IdCompraE = IdCompraE
            .IdCompraD = IdCompraD
            .Lista = Lista
            .PrecioDeVenta = PrecioDeVenta
            .Moneda = Moneda
            .TipoCambio = TipoCambio
            .Descuento = Descuento
            .HastaAgotarExistencias = HastaAgotarExistencias
            .FechaInicio = FechaInicio
            .FechaFin = FechaFin
            .ValorEnPuntos = ValorEnPuntos
            .CantidadInicialParaPrecio = CantidadInicialParaPrecio
            .CantidadFinalParaPrecio = CantidadFinalParaPrecio
            .RegrabarProcesoRegistro()
        End With
        With frmWI
            .BDD = BDD
            .SVR = SVR
            .IdCompraE = IdCompraE
            .IdCompraD = IdCompraD
            .Lista = Lista
            .ArrPorIR = ArrPorIR
            .ArrPorIT = ArrPorIT
            .RegrabarProcesoRegistro()
        End With
    End Sub
End Class
