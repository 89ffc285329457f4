Imports Xunit

''' <summary>
''' The host forms of the search dialogs 015 (056 frmBuscarCotizacion), 021 (031
''' frmBuscarClaveProductoSAT) and 024 (050 frmBuscarNDC), and of 069's print, quotation and order
''' selections (009 frmSeleccionDeImpresion, 056 frmSeleccionDeCotizacion, 089 frmSeleccionDePedido):
''' each opens with its control shown in it (no database: the controls query only when the user
''' searches or picks).
''' </summary>
Public Class PruebaAnfitrionesDeBusqueda

    <Fact>
    Public Sub CadaAnfitrionMuestraSuBusqueda()
        Dim Cotizacion As New lorroTro.frmBuscarCotizacion
        Dim ClaveSAT As New garveVex.frmBuscarClaveProductoSAT
        Dim NDC As New clsCapturaDePago.frmBuscarNDC
        Dim Impresion As New syroLia.frmSeleccionDeImpresion
        Dim SelCotizacion As New lorroTro.frmSeleccionDeCotizacion
        Dim SelPedido As New syraNor.frmSeleccionDePedido
        Dim Pares As New List(Of (Forma As Form, Control As Control)) From {
            (Cotizacion, Cotizacion.UcBuscarCotizacion1),
            (ClaveSAT, ClaveSAT.UcBuscarCodProdSAT1),
            (NDC, NDC.UcBuscarNDC1),
            (Impresion, Impresion.UcSeleccionDeImpresion1),
            (SelCotizacion, SelCotizacion.UcSeleccionDeCotizacion1),
            (SelPedido, SelPedido.UcSeleccionDePedido1)}
        For Each Par In Pares
            Par.Forma.Show()
            Application.DoEvents()
            Assert.Same(Par.Forma, Par.Control.FindForm())
            Assert.True(Par.Control.Visible, Par.Forma.Name)
            Par.Forma.Dispose()
        Next
    End Sub

End Class
