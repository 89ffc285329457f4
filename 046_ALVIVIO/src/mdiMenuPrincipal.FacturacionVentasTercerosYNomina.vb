' Part of the main window's partial class that binds its sales-report, invoicing, banking, client,
' carrier and payroll menu items to Click handlers through Handles clauses. Each handler is
' reached only through the item named in its Handles clause, so renaming a menu item means
' updating that clause.
Imports aviCajas.clsProcFoCAja
Imports clsAVI7N.clsDatos
Imports syroLia

Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form


#Region "Ventas / Reportes"

#Region "Movimientos de Caja"


    Private Sub VenRepResumenDeMovimientos_Click(sender As Object, e As EventArgs) Handles VenRepResumenDeMovimientos.Click

    End Sub

#End Region

#Region "Ventas de Famacia"

    ''' <summary>
    ''' Wired to VenRepMetodoYFormaDePago, not to an item matching the method name; the Handles
    ''' clause decides which menu entry raises it.
    ''' </summary>
    Private Sub VenRepReportePorFormaDePago_Click(sender As Object, e As EventArgs) Handles VenRepMetodoYFormaDePago.Click

    End Sub

    ''' <summary>
    ''' Handles VenRepUtilidadPorVentas, whose name lacks the ReporteDe part of the method name.
    ''' </summary>
    Private Sub VenRepReporteDeUtilidadPorVentas_Click(sender As Object, e As EventArgs) Handles VenRepUtilidadPorVentas.Click

    End Sub

    ''' <summary>
    ''' Likewise bound to VenRepComisionPorVentas rather than to an item matching the method name.
    ''' </summary>
    Private Sub VenRepReporteDeComisionPorVentas_Click(sender As Object, e As EventArgs) Handles VenRepComisionPorVentas.Click

    End Sub

#End Region


#End Region


#Region "Facturacion"
    Private Sub FacFacturaGlobal_Click(sender As Object, e As EventArgs) Handles FacFacturaGlobal.Click

    End Sub

    Private Sub FacCancelarFacturaGlobal_Click(sender As Object, e As EventArgs) Handles FacCancelarFacturaGlobal.Click

    End Sub

    ''' <summary>
    ''' Despite the ReimprimirFactura name, the Handles clause ties this method to
    ''' FacFacturasCanceladas, so that menu entry raises it.
    ''' </summary>
    Private Sub FacReimprimirFactura_Click(sender As Object, e As EventArgs) Handles FacFacturasCanceladas.Click

    End Sub

    Private Sub FacRDFFacturasEmitidas_Click(sender As Object, e As EventArgs) Handles FacRDFFacturasEmitidas.Click

    End Sub

    Private Sub FacRDFFacturasCanceladas_Click(sender As Object, e As EventArgs) Handles FacRDFFacturasCanceladas.Click

    End Sub

    Private Sub FacCDFacturasPUE_Click(sender As Object, e As EventArgs) Handles FacCDFacturasPUE.Click

    End Sub

    Private Sub FacCDFacturasPPD_Click(sender As Object, e As EventArgs) Handles FacCDFacturasPPD.Click

    End Sub

    Private Sub FacCDCancelaciones_Click(sender As Object, e As EventArgs) Handles FacCDCancelaciones.Click

    End Sub

    Private Sub FacCDFacturasGlobales_Click(sender As Object, e As EventArgs) Handles FacCDFacturasGlobales.Click

    End Sub


#End Region

#Region "Banca"


    ''' <summary>
    ''' Here the method name matches its menu item, TerBanTDMHistorialDeTiposDeCambio, exactly.
    ''' </summary>
    Private Sub TerBanTDMHistorialDeTiposDeCambio_Click(sender As Object, e As EventArgs) Handles TerBanTDMHistorialDeTiposDeCambio.Click

    End Sub

#End Region


#Region "Clientes"

    Private Sub TerCliSubClientes_Click(sender As Object, e As EventArgs) Handles TerCliSubClientes.Click

    End Sub





    Private Sub TerCliDevReporteDeNotasDeCredito_Click(sender As Object, e As EventArgs) Handles TerCliDevReporteDeNotasDeCredito.Click

    End Sub


#End Region

#Region "Transportistas"
    Private Sub TerTraCartaPorte_Click(sender As Object, e As EventArgs) Handles TerTraCartaPorte.Click

    End Sub

    Private Sub TerTraReportes_Click(sender As Object, e As EventArgs) Handles TerTraReportes.Click

    End Sub

#End Region
#Region "Nomina"


    Private Sub PerCatPercepciones_Click(sender As Object, e As EventArgs) Handles PerCatPercepciones.Click

    End Sub

    Private Sub PerCatDeducciones_Click(sender As Object, e As EventArgs) Handles PerCatDeducciones.Click

    End Sub

    ''' <summary>
    ''' PerBitacoraES is bound like the catalogue handlers above, by a Handles clause on its own
    ''' menu item.
    ''' </summary>
    Private Sub PerBitacoraES_Click(sender As Object, e As EventArgs) Handles PerBitacoraES.Click

    End Sub


#End Region

#Region "Herramientas/Generador de Codigo"


#End Region

End Class
