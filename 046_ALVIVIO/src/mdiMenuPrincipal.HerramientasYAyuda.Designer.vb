Partial Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents TerCliReportes As ToolStripMenuItem
    Friend WithEvents TerTraCartaPorte As ToolStripMenuItem
    Friend WithEvents TerTraReportes As ToolStripMenuItem
    Friend WithEvents TerBanCatalogoSAT As ToolStripMenuItem
    Friend WithEvents TerBanTiposDeMonedaSAT As ToolStripMenuItem
    Friend WithEvents TerBanSPEI As ToolStripMenuItem
    Friend WithEvents TerBanReportes As ToolStripMenuItem
    Friend WithEvents PerCatalogo As ToolStripMenuItem
    Friend WithEvents PerControlDeIngreso As ToolStripMenuItem
    Friend WithEvents PerBitacoraES As ToolStripMenuItem
    Friend WithEvents HerrConfiguraGeneradorDeCodigos As ToolStripMenuItem
    Friend WithEvents HerrGeneradorDeCodigos As ToolStripMenuItem
    Friend WithEvents HerrGenerarToken As ToolStripMenuItem
    Friend WithEvents HerrSeparador1 As ToolStripSeparator
    Friend WithEvents HerrConfigurarAccesoAlSistema As ToolStripMenuItem
    Friend WithEvents HerrVer As ToolStripMenuItem
    Friend WithEvents HerrVerBarraDeHerramientas As ToolStripMenuItem
    Friend WithEvents HerrVerBarraDeEstado As ToolStripMenuItem
    Friend WithEvents HerrVentanas As ToolStripMenuItem
    Friend WithEvents HerrConfigurarEquipo As ToolStripMenuItem
    Friend WithEvents HerrVenCascada As ToolStripMenuItem
    Friend WithEvents HerrVenHorizontal As ToolStripMenuItem
    Friend WithEvents HerrVenVertical As ToolStripMenuItem
    Friend WithEvents HerrVenCerrarTodo As ToolStripMenuItem
    Friend WithEvents HerrCESeleccionarTapiz As ToolStripMenuItem
    Friend WithEvents HerrCEConfigurarEsteEquipo As ToolStripMenuItem
    Friend WithEvents AyuAulaVirtual As ToolStripMenuItem
    Friend WithEvents AyuSyraLor As ToolStripMenuItem
    Friend WithEvents tbDisparaMSG As TextBox
    Friend WithEvents VenNDCDevolucion As ToolStripMenuItem
    Friend WithEvents VenNDCReportesDeNotasDeCredito As ToolStripMenuItem
    Friend WithEvents VenPSPagoDeServicios As ToolStripMenuItem
    Friend WithEvents VenPSReporteDePagoDeServicios As ToolStripMenuItem
    Friend WithEvents VenRepResumenDeMovimientos As ToolStripMenuItem
    Friend WithEvents VenRepGeneralDeVentas As ToolStripMenuItem
    Friend WithEvents VenRepMetodoYFormaDePago As ToolStripMenuItem
    Friend WithEvents VenRepUtilidadPorVentas As ToolStripMenuItem
    Friend WithEvents VenRepComisionPorVentas As ToolStripMenuItem
    Friend WithEvents AlmEstadisticas As ToolStripMenuItem
    Friend WithEvents AlmRepCompras As ToolStripMenuItem
    Friend WithEvents AlmRepVentas As ToolStripMenuItem
    Friend WithEvents AlmEstCompras As ToolStripMenuItem
    Friend WithEvents AlmEstVentas As ToolStripMenuItem
    Friend WithEvents lblMensaje As Label

End Class
