Partial Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents ProInvAplicarInventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FacCancelarFacturaGlobal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerCGCCapturaNivel1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerCGCCapturaNivel2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerCGCCapturaNivel3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerCGCCapturaNivel4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerCGCCapturaNivel5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerCGCConfiguraGenerador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerrActualizarXMLs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerrSeparador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HerCGCCapturaNivel6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenReimprimirVentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenRepProductoConSobreVenta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadisticasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmbTiposDeCambio As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TerBanTDMCatalogo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerBanTDMHistorialDeTiposDeCambio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnTipoDeCambio As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlmCatalogos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmCatMarcas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmCatDepartamentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmCatFamilias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmCatPresentaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmCatTiposDeMerma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenRepDetalleDeMovimientos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenAbonarACreditos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenAACAbonarCredito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenAACReporteDeAbonosACredito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerProNotasDeCredito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComNotasDeCredito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlmServicios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmSerCategorias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmSerSubCategorias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmSerProductosYServicios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FacFacturarInteresYGastos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenEstVentasDiariasPorProducto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenEstVentasMensualesPorProducto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerCatTipoDeEmpleado As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerCatPlazas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerCatPercepciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerCatDeducciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerCatEmpleados As System.Windows.Forms.ToolStripMenuItem

End Class
