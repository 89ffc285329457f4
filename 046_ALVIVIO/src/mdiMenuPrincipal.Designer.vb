Partial Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMenuPrincipal))
        Me.mnuMenuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuAlmacenes = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmConfigurar = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmConAlmacenes = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmConNaves = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmConZonas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmConAnaqueles = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmConTiposDeDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCatalogos = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCatDepartamentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCatFamilias = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCatMarcas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCatPresentaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCatTiposDeMerma = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCajas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCajMembretes = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCajLeyendas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCajCotizadores = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCajCajas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmCajPoliticas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmServicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmSerCategorias = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmSerSubCategorias = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmSerProductosYServicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlmOfertas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmOfeConfiguracion = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmOfeCalendarioDeOfertas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmRepCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmRepComGeneralDeCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmRepComCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmRepVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmRepVenGeneralDeVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmRepGenerales = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmRepGenFlujoDeEfectivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmRepGenFacturacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmEstadisticas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmEstCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmEstVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmEstCrecimiento = New System.Windows.Forms.ToolStripMenuItem()
        Me.TendenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductosMasVendidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PredicciónDeDemandaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EficienciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiempoPromedioDeRecuperacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CostoOperativoVsIngresosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatisfacciónDelClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PromedioDeCalificacionDeServicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuejasODevolucionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlmCerrarSesion = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComOrdenesDeCompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComSubDivisionDeProducto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComTransferenciaDeProducto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComMermas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComConversionUDM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComNotasDeCredito = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComKitDeProductos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComRepProductosComprados = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComRepExistenciasPorCompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComRepExistenciasPorVenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComRepExistenciasPorProducto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComRepDetalleDeMovimientos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComEstadisticas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProductos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProPorcentajesGenerales = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProPGPorcentajesGenerales = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProPGImpuestosAplicablesSAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProProductos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProProCatalogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparadorDeProductos = New System.Windows.Forms.ToolStripSeparator()
        Me.ProProMarcas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProProPresentaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProProUnidadesDeMedidaSAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProProColores = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProProTallas = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparadorPaginaWeb = New System.Windows.Forms.ToolStripSeparator()
        Me.ProProPaginaWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProMermas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProRepProductos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProRepListasDePrecios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProRepDesplazamiento = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProRepKardex = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProRepExistencias = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProInventarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProInvInventarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProInvAplicarInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProInvMovimientos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProInvResultado = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProEstadisticas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenCotizar = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenReimprimirCotizaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.VenOperarCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenCorteDeCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenReimprimirVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenCancelarVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenCerrarCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.VenDevoluciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenNDCCambiarProductosDeUnaVenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenNDCDevolucion = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenNDCMembreteYLeyenda = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenNDCReportesDeNotasDeCredito = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenAbonarACreditos = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenAACAbonarCredito = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenAACReporteDeAbonosACredito = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenPagarServicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenPSPagoDeServicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenPSReporteDePagoDeServicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenRepProductosVendidos = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenRepDetalleDeMovimientos = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenRepResumenDeMovimientos = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenRepGeneralDeVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenRepMetodoYFormaDePago = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenRepUtilidadPorVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenRepComisionPorVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenRepProductoConSobreVenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenRepExistenciasPorVenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadisticasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenEstVentasDiariasPorProducto = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenEstVentasMensualesPorProducto = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenEstCompraVentaUtilidadDiaria = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFacturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacFacturarTicket = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacFacturaGlobal = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacFacturarInteresYGastos = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacCancelarFactura = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacCancelarFacturaGlobal = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacFacturasCanceladas = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacFacturasGlobalesCanceladas = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacReportesDeFacturacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacRDFFacturasEmitidas = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacRDFFacturasCanceladas = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacCargarDescargar = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacCDFacturasPUE = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacCDFacturasPPD = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacCDCancelaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacCDFacturasGlobales = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTerceros = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerProveedores = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerProCatalogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparadorCatalogoProveedores = New System.Windows.Forms.ToolStripSeparator()
        Me.TerProCuentasPorPagar = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerProPagosDiarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerProPedidos = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerProDevolucionesAProveedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerProNotasDeCredito = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerProReportesDeCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliCatalogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliGruposOEmpresas = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliSubClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliCuentasPorCobrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliCobranzaDiaria = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliDevoluciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliCambiarProductosDeUnaVenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliDevDevolucion = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliMembreteYLeyenda = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliDevReporteDeNotasDeCredito = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliEstadoDeCuenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliRepPreciosPorCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerCliRepProductosPorCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerTransportistas = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerTraCartaPorte = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerTraReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerBancos = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerBanCatalogoSAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerBanTiposDeMonedaSAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerBanTDMCatalogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerBanTDMHistorialDeTiposDeCambio = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerBanSPEI = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerBanReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPersonal = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerCatalogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerCatGrupos = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerCatTipoDeEmpleado = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerCatNivelDeEscalafon = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerCatHorarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerCatPlazas = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerCatPercepciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerCatDeducciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerCatEmpleados = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerControlDeIngreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerBitacoraES = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrConfiguraGeneradorDeCodigos = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerCGCConfiguraGenerador = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerCGCCapturaNivel1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerCGCCapturaNivel2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerCGCCapturaNivel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerCGCCapturaNivel4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerCGCCapturaNivel5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerCGCCapturaNivel6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrGeneradorDeCodigos = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrGenerarToken = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerrActualizarXMLs = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerrConfigurarAccesoAlSistema = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrDescargarArchivoLlave = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrVer = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrVerBarraDeHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrVerBarraDeEstado = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrVentanas = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrVenCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrVenHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrVenVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrVenCerrarTodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrConfigurarEquipo = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrCESeleccionarTapiz = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerrCEConfigurarEsteEquipo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyuAulaVirtual = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyuSyraLor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpresoraUSB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbDisparaMSG = New System.Windows.Forms.TextBox()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnTipoDeCambio = New System.Windows.Forms.ToolStripButton()
        Me.cmbTiposDeCambio = New System.Windows.Forms.ToolStripComboBox()
        Me.lblSqLite = New System.Windows.Forms.Label()
        Me.AyuHistorialDeActualizaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuPrincipal.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMenuPrincipal
        '
        Me.mnuMenuPrincipal.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAlmacenes, Me.mnuCompras, Me.mnuProductos, Me.mnuVentas, Me.mnuFacturas, Me.mnuTerceros, Me.mnuPersonal, Me.mnuHerramientas, Me.mnuAyuda})
        Me.mnuMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuMenuPrincipal.MdiWindowListItem = Me.HerrVentanas
        Me.mnuMenuPrincipal.Name = "mnuMenuPrincipal"
        Me.mnuMenuPrincipal.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.mnuMenuPrincipal.Size = New System.Drawing.Size(699, 24)
        Me.mnuMenuPrincipal.TabIndex = 5
        Me.mnuMenuPrincipal.Text = "MenuStrip"
        '
        'mnuAlmacenes
        '
        Me.mnuAlmacenes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmConfigurar, Me.AlmCatalogos, Me.AlmCajas, Me.AlmServicios, Me.AlmSeparador1, Me.AlmOfertas, Me.AlmReportes, Me.AlmEstadisticas, Me.AlmSeparador2, Me.AlmCerrarSesion, Me.AlmSalir})
        Me.mnuAlmacenes.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.mnuAlmacenes.Name = "mnuAlmacenes"
        Me.mnuAlmacenes.Size = New System.Drawing.Size(77, 20)
        Me.mnuAlmacenes.Text = "&Almacenes"
        '
        'AlmConfigurar
        '
        Me.AlmConfigurar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmConAlmacenes, Me.AlmConNaves, Me.AlmConZonas, Me.AlmConAnaqueles, Me.AlmConTiposDeDocumento})
        Me.AlmConfigurar.Image = CType(resources.GetObject("AlmConfigurar.Image"), System.Drawing.Image)
        Me.AlmConfigurar.ImageTransparentColor = System.Drawing.Color.Black
        Me.AlmConfigurar.Name = "AlmConfigurar"
        Me.AlmConfigurar.Size = New System.Drawing.Size(143, 22)
        Me.AlmConfigurar.Text = "&Configurar"
        '
        'AlmConAlmacenes
        '
        Me.AlmConAlmacenes.Image = CType(resources.GetObject("AlmConAlmacenes.Image"), System.Drawing.Image)
        Me.AlmConAlmacenes.Name = "AlmConAlmacenes"
        Me.AlmConAlmacenes.Size = New System.Drawing.Size(184, 22)
        Me.AlmConAlmacenes.Text = "Almacenes"
        '
        'AlmConNaves
        '
        Me.AlmConNaves.Image = CType(resources.GetObject("AlmConNaves.Image"), System.Drawing.Image)
        Me.AlmConNaves.Name = "AlmConNaves"
        Me.AlmConNaves.Size = New System.Drawing.Size(184, 22)
        Me.AlmConNaves.Text = "Naves"
        '
        'AlmConZonas
        '
        Me.AlmConZonas.Image = CType(resources.GetObject("AlmConZonas.Image"), System.Drawing.Image)
        Me.AlmConZonas.Name = "AlmConZonas"
        Me.AlmConZonas.Size = New System.Drawing.Size(184, 22)
        Me.AlmConZonas.Text = "Zonas"
        '
        'AlmConAnaqueles
        '
        Me.AlmConAnaqueles.Image = CType(resources.GetObject("AlmConAnaqueles.Image"), System.Drawing.Image)
        Me.AlmConAnaqueles.Name = "AlmConAnaqueles"
        Me.AlmConAnaqueles.Size = New System.Drawing.Size(184, 22)
        Me.AlmConAnaqueles.Text = "Anaqueles"
        '
        'AlmConTiposDeDocumento
        '
        Me.AlmConTiposDeDocumento.Image = CType(resources.GetObject("AlmConTiposDeDocumento.Image"), System.Drawing.Image)
        Me.AlmConTiposDeDocumento.Name = "AlmConTiposDeDocumento"
        Me.AlmConTiposDeDocumento.Size = New System.Drawing.Size(184, 22)
        Me.AlmConTiposDeDocumento.Text = "Tipos de documento"
        '
        'AlmCatalogos
        '
        Me.AlmCatalogos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmCatDepartamentos, Me.AlmCatFamilias, Me.AlmCatMarcas, Me.AlmCatPresentaciones, Me.AlmCatTiposDeMerma})
        Me.AlmCatalogos.Image = CType(resources.GetObject("AlmCatalogos.Image"), System.Drawing.Image)
        Me.AlmCatalogos.ImageTransparentColor = System.Drawing.Color.Black
        Me.AlmCatalogos.Name = "AlmCatalogos"
        Me.AlmCatalogos.Size = New System.Drawing.Size(143, 22)
        Me.AlmCatalogos.Text = "&Catalogos"
        '
        'AlmCatDepartamentos
        '
        Me.AlmCatDepartamentos.Name = "AlmCatDepartamentos"
        Me.AlmCatDepartamentos.Size = New System.Drawing.Size(160, 22)
        Me.AlmCatDepartamentos.Text = "Departamentos"
        '
        'AlmCatFamilias
        '
        Me.AlmCatFamilias.Name = "AlmCatFamilias"
        Me.AlmCatFamilias.Size = New System.Drawing.Size(160, 22)
        Me.AlmCatFamilias.Text = "Familias"
        '
        'AlmCatMarcas
        '
        Me.AlmCatMarcas.Name = "AlmCatMarcas"
        Me.AlmCatMarcas.Size = New System.Drawing.Size(160, 22)
        Me.AlmCatMarcas.Text = "Marcas"
        '
        'AlmCatPresentaciones
        '
        Me.AlmCatPresentaciones.Name = "AlmCatPresentaciones"
        Me.AlmCatPresentaciones.Size = New System.Drawing.Size(160, 22)
        Me.AlmCatPresentaciones.Text = "Presentaciones"
        '
        'AlmCatTiposDeMerma
        '
        Me.AlmCatTiposDeMerma.Name = "AlmCatTiposDeMerma"
        Me.AlmCatTiposDeMerma.Size = New System.Drawing.Size(160, 22)
        Me.AlmCatTiposDeMerma.Text = "Tipos de Merma"
        '
        'AlmCajas
        '
        Me.AlmCajas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmCajMembretes, Me.AlmCajLeyendas, Me.AlmCajCotizadores, Me.AlmCajCajas, Me.AlmCajPoliticas})
        Me.AlmCajas.Image = CType(resources.GetObject("AlmCajas.Image"), System.Drawing.Image)
        Me.AlmCajas.ImageTransparentColor = System.Drawing.Color.Black
        Me.AlmCajas.Name = "AlmCajas"
        Me.AlmCajas.Size = New System.Drawing.Size(143, 22)
        Me.AlmCajas.Text = "Cajas"
        '
        'AlmCajMembretes
        '
        Me.AlmCajMembretes.Name = "AlmCajMembretes"
        Me.AlmCajMembretes.Size = New System.Drawing.Size(136, 22)
        Me.AlmCajMembretes.Text = "Membretes"
        '
        'AlmCajLeyendas
        '
        Me.AlmCajLeyendas.Name = "AlmCajLeyendas"
        Me.AlmCajLeyendas.Size = New System.Drawing.Size(136, 22)
        Me.AlmCajLeyendas.Text = "Leyendas"
        '
        'AlmCajCotizadores
        '
        Me.AlmCajCotizadores.Name = "AlmCajCotizadores"
        Me.AlmCajCotizadores.Size = New System.Drawing.Size(136, 22)
        Me.AlmCajCotizadores.Text = "Cotizadores"
        '
        'AlmCajCajas
        '
        Me.AlmCajCajas.Name = "AlmCajCajas"
        Me.AlmCajCajas.Size = New System.Drawing.Size(136, 22)
        Me.AlmCajCajas.Text = "Cajas"
        '
        'AlmCajPoliticas
        '
        Me.AlmCajPoliticas.Name = "AlmCajPoliticas"
        Me.AlmCajPoliticas.Size = New System.Drawing.Size(136, 22)
        Me.AlmCajPoliticas.Text = "Políticas"
        '
        'AlmServicios
        '
        Me.AlmServicios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmSerCategorias, Me.AlmSerSubCategorias, Me.AlmSerProductosYServicios})
        Me.AlmServicios.Name = "AlmServicios"
        Me.AlmServicios.Size = New System.Drawing.Size(143, 22)
        Me.AlmServicios.Text = "Servicios"
        '
        'AlmSerCategorias
        '
        Me.AlmSerCategorias.Name = "AlmSerCategorias"
        Me.AlmSerCategorias.Size = New System.Drawing.Size(185, 22)
        Me.AlmSerCategorias.Text = "Categorias"
        '
        'AlmSerSubCategorias
        '
        Me.AlmSerSubCategorias.Name = "AlmSerSubCategorias"
        Me.AlmSerSubCategorias.Size = New System.Drawing.Size(185, 22)
        Me.AlmSerSubCategorias.Text = "SubCategorias"
        '
        'AlmSerProductosYServicios
        '
        Me.AlmSerProductosYServicios.Name = "AlmSerProductosYServicios"
        Me.AlmSerProductosYServicios.Size = New System.Drawing.Size(185, 22)
        Me.AlmSerProductosYServicios.Text = "Productos y servicios"
        '
        'AlmSeparador1
        '
        Me.AlmSeparador1.Name = "AlmSeparador1"
        Me.AlmSeparador1.Size = New System.Drawing.Size(140, 6)
        '
        'AlmOfertas
        '
        Me.AlmOfertas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmOfeConfiguracion, Me.AlmOfeCalendarioDeOfertas})
        Me.AlmOfertas.Image = CType(resources.GetObject("AlmOfertas.Image"), System.Drawing.Image)
        Me.AlmOfertas.Name = "AlmOfertas"
        Me.AlmOfertas.Size = New System.Drawing.Size(143, 22)
        Me.AlmOfertas.Text = "Ofertas"
        '
        'AlmOfeConfiguracion
        '
        Me.AlmOfeConfiguracion.Name = "AlmOfeConfiguracion"
        Me.AlmOfeConfiguracion.Size = New System.Drawing.Size(186, 22)
        Me.AlmOfeConfiguracion.Text = "Configuración"
        '
        'AlmOfeCalendarioDeOfertas
        '
        Me.AlmOfeCalendarioDeOfertas.Name = "AlmOfeCalendarioDeOfertas"
        Me.AlmOfeCalendarioDeOfertas.Size = New System.Drawing.Size(186, 22)
        Me.AlmOfeCalendarioDeOfertas.Text = "Calendario de ofertas"
        '
        'AlmReportes
        '
        Me.AlmReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmRepCompras, Me.AlmRepVentas, Me.AlmRepGenerales})
        Me.AlmReportes.Image = CType(resources.GetObject("AlmReportes.Image"), System.Drawing.Image)
        Me.AlmReportes.Name = "AlmReportes"
        Me.AlmReportes.Size = New System.Drawing.Size(143, 22)
        Me.AlmReportes.Text = "Reportes"
        '
        'AlmRepCompras
        '
        Me.AlmRepCompras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmRepComGeneralDeCompras, Me.AlmRepComCompras})
        Me.AlmRepCompras.Name = "AlmRepCompras"
        Me.AlmRepCompras.Size = New System.Drawing.Size(125, 22)
        Me.AlmRepCompras.Text = "Compras"
        '
        'AlmRepComGeneralDeCompras
        '
        Me.AlmRepComGeneralDeCompras.Name = "AlmRepComGeneralDeCompras"
        Me.AlmRepComGeneralDeCompras.Size = New System.Drawing.Size(179, 22)
        Me.AlmRepComGeneralDeCompras.Text = "General de compras"
        '
        'AlmRepComCompras
        '
        Me.AlmRepComCompras.Name = "AlmRepComCompras"
        Me.AlmRepComCompras.Size = New System.Drawing.Size(179, 22)
        Me.AlmRepComCompras.Text = "Compras"
        '
        'AlmRepVentas
        '
        Me.AlmRepVentas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmRepVenGeneralDeVentas})
        Me.AlmRepVentas.Name = "AlmRepVentas"
        Me.AlmRepVentas.Size = New System.Drawing.Size(125, 22)
        Me.AlmRepVentas.Text = "Ventas"
        '
        'AlmRepVenGeneralDeVentas
        '
        Me.AlmRepVenGeneralDeVentas.Name = "AlmRepVenGeneralDeVentas"
        Me.AlmRepVenGeneralDeVentas.Size = New System.Drawing.Size(167, 22)
        Me.AlmRepVenGeneralDeVentas.Text = "General de ventas"
        '
        'AlmRepGenerales
        '
        Me.AlmRepGenerales.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmRepGenFlujoDeEfectivo, Me.AlmRepGenFacturacion})
        Me.AlmRepGenerales.Name = "AlmRepGenerales"
        Me.AlmRepGenerales.Size = New System.Drawing.Size(125, 22)
        Me.AlmRepGenerales.Text = "Generales"
        '
        'AlmRepGenFlujoDeEfectivo
        '
        Me.AlmRepGenFlujoDeEfectivo.Name = "AlmRepGenFlujoDeEfectivo"
        Me.AlmRepGenFlujoDeEfectivo.Size = New System.Drawing.Size(161, 22)
        Me.AlmRepGenFlujoDeEfectivo.Text = "Flujo de efectivo"
        '
        'AlmRepGenFacturacion
        '
        Me.AlmRepGenFacturacion.Name = "AlmRepGenFacturacion"
        Me.AlmRepGenFacturacion.Size = New System.Drawing.Size(161, 22)
        Me.AlmRepGenFacturacion.Text = "Facturacion"
        '
        'AlmEstadisticas
        '
        Me.AlmEstadisticas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlmEstCompras, Me.AlmEstVentas, Me.AlmEstCrecimiento, Me.TendenciasToolStripMenuItem, Me.EficienciaToolStripMenuItem, Me.SatisfacciónDelClienteToolStripMenuItem, Me.UtilidadToolStripMenuItem})
        Me.AlmEstadisticas.Name = "AlmEstadisticas"
        Me.AlmEstadisticas.Size = New System.Drawing.Size(143, 22)
        Me.AlmEstadisticas.Text = "Estadisticas"
        '
        'AlmEstCompras
        '
        Me.AlmEstCompras.Name = "AlmEstCompras"
        Me.AlmEstCompras.Size = New System.Drawing.Size(194, 22)
        Me.AlmEstCompras.Text = "Compras"
        '
        'AlmEstVentas
        '
        Me.AlmEstVentas.Name = "AlmEstVentas"
        Me.AlmEstVentas.Size = New System.Drawing.Size(194, 22)
        Me.AlmEstVentas.Text = "Ventas"
        '
        'AlmEstCrecimiento
        '
        Me.AlmEstCrecimiento.Name = "AlmEstCrecimiento"
        Me.AlmEstCrecimiento.Size = New System.Drawing.Size(194, 22)
        Me.AlmEstCrecimiento.Text = "Crecimiento"
        '
        'TendenciasToolStripMenuItem
        '
        Me.TendenciasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProductosMasVendidosToolStripMenuItem, Me.PredicciónDeDemandaToolStripMenuItem})
        Me.TendenciasToolStripMenuItem.Name = "TendenciasToolStripMenuItem"
        Me.TendenciasToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.TendenciasToolStripMenuItem.Text = "Tendencias"
        '
        'ProductosMasVendidosToolStripMenuItem
        '
        Me.ProductosMasVendidosToolStripMenuItem.Name = "ProductosMasVendidosToolStripMenuItem"
        Me.ProductosMasVendidosToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ProductosMasVendidosToolStripMenuItem.Text = "Productos mas vendidos"
        '
        'PredicciónDeDemandaToolStripMenuItem
        '
        Me.PredicciónDeDemandaToolStripMenuItem.Name = "PredicciónDeDemandaToolStripMenuItem"
        Me.PredicciónDeDemandaToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.PredicciónDeDemandaToolStripMenuItem.Text = "Predicción de demanda"
        '
        'EficienciaToolStripMenuItem
        '
        Me.EficienciaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TiempoPromedioDeRecuperacionToolStripMenuItem, Me.CostoOperativoVsIngresosToolStripMenuItem})
        Me.EficienciaToolStripMenuItem.Name = "EficienciaToolStripMenuItem"
        Me.EficienciaToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.EficienciaToolStripMenuItem.Text = "Eficiencia"
        '
        'TiempoPromedioDeRecuperacionToolStripMenuItem
        '
        Me.TiempoPromedioDeRecuperacionToolStripMenuItem.Name = "TiempoPromedioDeRecuperacionToolStripMenuItem"
        Me.TiempoPromedioDeRecuperacionToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.TiempoPromedioDeRecuperacionToolStripMenuItem.Text = "Tiempo promedio de recuperacion"
        '
        'CostoOperativoVsIngresosToolStripMenuItem
        '
        Me.CostoOperativoVsIngresosToolStripMenuItem.Name = "CostoOperativoVsIngresosToolStripMenuItem"
        Me.CostoOperativoVsIngresosToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.CostoOperativoVsIngresosToolStripMenuItem.Text = "Costo operativo vs ingresos"
        '
        'SatisfacciónDelClienteToolStripMenuItem
        '
        Me.SatisfacciónDelClienteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PromedioDeCalificacionDeServicioToolStripMenuItem, Me.QuejasODevolucionesToolStripMenuItem})
        Me.SatisfacciónDelClienteToolStripMenuItem.Name = "SatisfacciónDelClienteToolStripMenuItem"
        Me.SatisfacciónDelClienteToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SatisfacciónDelClienteToolStripMenuItem.Text = "Satisfacción del cliente"
        '
        'PromedioDeCalificacionDeServicioToolStripMenuItem
        '
        Me.PromedioDeCalificacionDeServicioToolStripMenuItem.Name = "PromedioDeCalificacionDeServicioToolStripMenuItem"
        Me.PromedioDeCalificacionDeServicioToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.PromedioDeCalificacionDeServicioToolStripMenuItem.Text = "Promedio de calificacion de servicio"
        '
        'QuejasODevolucionesToolStripMenuItem
        '
        Me.QuejasODevolucionesToolStripMenuItem.Name = "QuejasODevolucionesToolStripMenuItem"
        Me.QuejasODevolucionesToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.QuejasODevolucionesToolStripMenuItem.Text = "Quejas o devoluciones"
        '
        'UtilidadToolStripMenuItem
        '
        Me.UtilidadToolStripMenuItem.Name = "UtilidadToolStripMenuItem"
        Me.UtilidadToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.UtilidadToolStripMenuItem.Text = "Utilidad"
        '
        'AlmSeparador2
        '
        Me.AlmSeparador2.Name = "AlmSeparador2"
        Me.AlmSeparador2.Size = New System.Drawing.Size(140, 6)
        '
        'AlmCerrarSesion
        '
        Me.AlmCerrarSesion.Image = CType(resources.GetObject("AlmCerrarSesion.Image"), System.Drawing.Image)
        Me.AlmCerrarSesion.ImageTransparentColor = System.Drawing.Color.Black
        Me.AlmCerrarSesion.Name = "AlmCerrarSesion"
        Me.AlmCerrarSesion.Size = New System.Drawing.Size(143, 22)
        Me.AlmCerrarSesion.Text = "Cerrar Sesión"
        '
        'AlmSalir
        '
        Me.AlmSalir.Image = CType(resources.GetObject("AlmSalir.Image"), System.Drawing.Image)
        Me.AlmSalir.Name = "AlmSalir"
        Me.AlmSalir.Size = New System.Drawing.Size(143, 22)
        Me.AlmSalir.Text = "&Salir"
        '
        'mnuCompras
        '
        Me.mnuCompras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComCompras, Me.ComOrdenesDeCompra, Me.ComSubDivisionDeProducto, Me.ComTransferenciaDeProducto, Me.ComMermas, Me.ComConversionUDM, Me.ComNotasDeCredito, Me.ComKitDeProductos, Me.ComReportes, Me.ComEstadisticas})
        Me.mnuCompras.Name = "mnuCompras"
        Me.mnuCompras.Size = New System.Drawing.Size(67, 20)
        Me.mnuCompras.Text = "Compras"
        '
        'ComCompras
        '
        Me.ComCompras.ImageTransparentColor = System.Drawing.Color.Black
        Me.ComCompras.Name = "ComCompras"
        Me.ComCompras.Size = New System.Drawing.Size(249, 22)
        Me.ComCompras.Text = "Compras"
        '
        'ComOrdenesDeCompra
        '
        Me.ComOrdenesDeCompra.Name = "ComOrdenesDeCompra"
        Me.ComOrdenesDeCompra.Size = New System.Drawing.Size(249, 22)
        Me.ComOrdenesDeCompra.Text = "Ordenes de Compra"
        '
        'ComSubDivisionDeProducto
        '
        Me.ComSubDivisionDeProducto.Name = "ComSubDivisionDeProducto"
        Me.ComSubDivisionDeProducto.Size = New System.Drawing.Size(249, 22)
        Me.ComSubDivisionDeProducto.Text = "Sub division de producto"
        '
        'ComTransferenciaDeProducto
        '
        Me.ComTransferenciaDeProducto.ImageTransparentColor = System.Drawing.Color.Black
        Me.ComTransferenciaDeProducto.Name = "ComTransferenciaDeProducto"
        Me.ComTransferenciaDeProducto.Size = New System.Drawing.Size(249, 22)
        Me.ComTransferenciaDeProducto.Text = "Transferencia de producto"
        '
        'ComMermas
        '
        Me.ComMermas.ImageTransparentColor = System.Drawing.Color.Black
        Me.ComMermas.Name = "ComMermas"
        Me.ComMermas.Size = New System.Drawing.Size(249, 22)
        Me.ComMermas.Text = "Mermas"
        '
        'ComConversionUDM
        '
        Me.ComConversionUDM.ImageTransparentColor = System.Drawing.Color.Black
        Me.ComConversionUDM.Name = "ComConversionUDM"
        Me.ComConversionUDM.Size = New System.Drawing.Size(249, 22)
        Me.ComConversionUDM.Text = "Conversión de unidad de medida"
        '
        'ComNotasDeCredito
        '
        Me.ComNotasDeCredito.Name = "ComNotasDeCredito"
        Me.ComNotasDeCredito.Size = New System.Drawing.Size(249, 22)
        Me.ComNotasDeCredito.Text = "Notas de crédito"
        '
        'ComKitDeProductos
        '
        Me.ComKitDeProductos.Name = "ComKitDeProductos"
        Me.ComKitDeProductos.Size = New System.Drawing.Size(249, 22)
        Me.ComKitDeProductos.Text = "Kit de productos"
        '
        'ComReportes
        '
        Me.ComReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComRepProductosComprados, Me.ComRepExistenciasPorCompra, Me.ComRepExistenciasPorVenta, Me.ComRepExistenciasPorProducto, Me.ComRepDetalleDeMovimientos})
        Me.ComReportes.ImageTransparentColor = System.Drawing.Color.Black
        Me.ComReportes.Name = "ComReportes"
        Me.ComReportes.Size = New System.Drawing.Size(249, 22)
        Me.ComReportes.Text = "Reportes"
        '
        'ComRepProductosComprados
        '
        Me.ComRepProductosComprados.Name = "ComRepProductosComprados"
        Me.ComRepProductosComprados.Size = New System.Drawing.Size(203, 22)
        Me.ComRepProductosComprados.Text = "Productos comprados"
        '
        'ComRepExistenciasPorCompra
        '
        Me.ComRepExistenciasPorCompra.Name = "ComRepExistenciasPorCompra"
        Me.ComRepExistenciasPorCompra.Size = New System.Drawing.Size(203, 22)
        Me.ComRepExistenciasPorCompra.Text = "Existencias por compra"
        '
        'ComRepExistenciasPorVenta
        '
        Me.ComRepExistenciasPorVenta.Name = "ComRepExistenciasPorVenta"
        Me.ComRepExistenciasPorVenta.Size = New System.Drawing.Size(203, 22)
        Me.ComRepExistenciasPorVenta.Text = "Existencias por venta"
        '
        'ComRepExistenciasPorProducto
        '
        Me.ComRepExistenciasPorProducto.Name = "ComRepExistenciasPorProducto"
        Me.ComRepExistenciasPorProducto.Size = New System.Drawing.Size(203, 22)
        Me.ComRepExistenciasPorProducto.Text = "Existencias por producto"
        '
        'ComRepDetalleDeMovimientos
        '
        Me.ComRepDetalleDeMovimientos.Name = "ComRepDetalleDeMovimientos"
        Me.ComRepDetalleDeMovimientos.Size = New System.Drawing.Size(203, 22)
        Me.ComRepDetalleDeMovimientos.Text = "Detalle de movimientos"
        '
        'ComEstadisticas
        '
        Me.ComEstadisticas.Name = "ComEstadisticas"
        Me.ComEstadisticas.Size = New System.Drawing.Size(249, 22)
        Me.ComEstadisticas.Text = "Estadisticas"
        '
        'mnuProductos
        '
        Me.mnuProductos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProPorcentajesGenerales, Me.ProProductos, Me.ProMermas, Me.ProReportes, Me.ProInventarios, Me.ProEstadisticas})
        Me.mnuProductos.Name = "mnuProductos"
        Me.mnuProductos.Size = New System.Drawing.Size(73, 20)
        Me.mnuProductos.Text = "Productos"
        '
        'ProPorcentajesGenerales
        '
        Me.ProPorcentajesGenerales.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProPGPorcentajesGenerales, Me.ProPGImpuestosAplicablesSAT})
        Me.ProPorcentajesGenerales.Name = "ProPorcentajesGenerales"
        Me.ProPorcentajesGenerales.Size = New System.Drawing.Size(188, 22)
        Me.ProPorcentajesGenerales.Text = "Porcentajes generales"
        '
        'ProPGPorcentajesGenerales
        '
        Me.ProPGPorcentajesGenerales.Image = CType(resources.GetObject("ProPGPorcentajesGenerales.Image"), System.Drawing.Image)
        Me.ProPGPorcentajesGenerales.Name = "ProPGPorcentajesGenerales"
        Me.ProPGPorcentajesGenerales.Size = New System.Drawing.Size(188, 22)
        Me.ProPGPorcentajesGenerales.Text = "Porcentajes generales"
        '
        'ProPGImpuestosAplicablesSAT
        '
        Me.ProPGImpuestosAplicablesSAT.Name = "ProPGImpuestosAplicablesSAT"
        Me.ProPGImpuestosAplicablesSAT.Size = New System.Drawing.Size(188, 22)
        Me.ProPGImpuestosAplicablesSAT.Text = "Impuestos aplicables"
        '
        'ProProductos
        '
        Me.ProProductos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProProCatalogo, Me.SeparadorDeProductos, Me.ProProMarcas, Me.ProProPresentaciones, Me.ProProUnidadesDeMedidaSAT, Me.ProProColores, Me.ProProTallas, Me.SeparadorPaginaWeb, Me.ProProPaginaWeb})
        Me.ProProductos.Name = "ProProductos"
        Me.ProProductos.Size = New System.Drawing.Size(188, 22)
        Me.ProProductos.Text = "Productos"
        '
        'ProProCatalogo
        '
        Me.ProProCatalogo.Name = "ProProCatalogo"
        Me.ProProCatalogo.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ProProCatalogo.Size = New System.Drawing.Size(205, 22)
        Me.ProProCatalogo.Text = "Catálogo"
        '
        'SeparadorDeProductos
        '
        Me.SeparadorDeProductos.Name = "SeparadorDeProductos"
        Me.SeparadorDeProductos.Size = New System.Drawing.Size(202, 6)
        '
        'ProProMarcas
        '
        Me.ProProMarcas.Name = "ProProMarcas"
        Me.ProProMarcas.Size = New System.Drawing.Size(205, 22)
        Me.ProProMarcas.Text = "Marcas"
        '
        'ProProPresentaciones
        '
        Me.ProProPresentaciones.Name = "ProProPresentaciones"
        Me.ProProPresentaciones.Size = New System.Drawing.Size(205, 22)
        Me.ProProPresentaciones.Text = "Presentaciones"
        '
        'ProProUnidadesDeMedidaSAT
        '
        Me.ProProUnidadesDeMedidaSAT.Name = "ProProUnidadesDeMedidaSAT"
        Me.ProProUnidadesDeMedidaSAT.Size = New System.Drawing.Size(205, 22)
        Me.ProProUnidadesDeMedidaSAT.Text = "Unidades de Medida SAT"
        '
        'ProProColores
        '
        Me.ProProColores.Name = "ProProColores"
        Me.ProProColores.Size = New System.Drawing.Size(205, 22)
        Me.ProProColores.Text = "Colores"
        '
        'ProProTallas
        '
        Me.ProProTallas.Name = "ProProTallas"
        Me.ProProTallas.Size = New System.Drawing.Size(205, 22)
        Me.ProProTallas.Text = "Tallas"
        '
        'SeparadorPaginaWeb
        '
        Me.SeparadorPaginaWeb.Name = "SeparadorPaginaWeb"
        Me.SeparadorPaginaWeb.Size = New System.Drawing.Size(202, 6)
        '
        'ProProPaginaWeb
        '
        Me.ProProPaginaWeb.Name = "ProProPaginaWeb"
        Me.ProProPaginaWeb.Size = New System.Drawing.Size(205, 22)
        Me.ProProPaginaWeb.Text = "Página Web"
        '
        'ProMermas
        '
        Me.ProMermas.Name = "ProMermas"
        Me.ProMermas.Size = New System.Drawing.Size(188, 22)
        Me.ProMermas.Text = "Mermas"
        '
        'ProReportes
        '
        Me.ProReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProRepProductos, Me.ProRepListasDePrecios, Me.ProRepDesplazamiento, Me.ProRepKardex, Me.ProRepExistencias})
        Me.ProReportes.Name = "ProReportes"
        Me.ProReportes.Size = New System.Drawing.Size(188, 22)
        Me.ProReportes.Text = "Reportes"
        '
        'ProRepProductos
        '
        Me.ProRepProductos.Name = "ProRepProductos"
        Me.ProRepProductos.Size = New System.Drawing.Size(160, 22)
        Me.ProRepProductos.Text = "Productos"
        '
        'ProRepListasDePrecios
        '
        Me.ProRepListasDePrecios.Name = "ProRepListasDePrecios"
        Me.ProRepListasDePrecios.Size = New System.Drawing.Size(160, 22)
        Me.ProRepListasDePrecios.Text = "Listas de precios"
        '
        'ProRepDesplazamiento
        '
        Me.ProRepDesplazamiento.Name = "ProRepDesplazamiento"
        Me.ProRepDesplazamiento.Size = New System.Drawing.Size(160, 22)
        Me.ProRepDesplazamiento.Text = "Desplazamiento"
        '
        'ProRepKardex
        '
        Me.ProRepKardex.Name = "ProRepKardex"
        Me.ProRepKardex.Size = New System.Drawing.Size(160, 22)
        Me.ProRepKardex.Text = "Kardex"
        '
        'ProRepExistencias
        '
        Me.ProRepExistencias.Name = "ProRepExistencias"
        Me.ProRepExistencias.Size = New System.Drawing.Size(160, 22)
        Me.ProRepExistencias.Text = "Existencias"
        '
        'ProInventarios
        '
        Me.ProInventarios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProInvInventarios, Me.ProInvAplicarInventario, Me.ProInvMovimientos, Me.ProInvResultado})
        Me.ProInventarios.Name = "ProInventarios"
        Me.ProInventarios.Size = New System.Drawing.Size(188, 22)
        Me.ProInventarios.Text = "Inventarios"
        '
        'ProInvInventarios
        '
        Me.ProInvInventarios.Name = "ProInvInventarios"
        Me.ProInvInventarios.Size = New System.Drawing.Size(202, 22)
        Me.ProInvInventarios.Text = "Inventarios"
        '
        'ProInvAplicarInventario
        '
        Me.ProInvAplicarInventario.Name = "ProInvAplicarInventario"
        Me.ProInvAplicarInventario.Size = New System.Drawing.Size(202, 22)
        Me.ProInvAplicarInventario.Text = "Aplicar inventario"
        '
        'ProInvMovimientos
        '
        Me.ProInvMovimientos.Name = "ProInvMovimientos"
        Me.ProInvMovimientos.Size = New System.Drawing.Size(202, 22)
        Me.ProInvMovimientos.Text = "Movimientos generados"
        '
        'ProInvResultado
        '
        Me.ProInvResultado.Name = "ProInvResultado"
        Me.ProInvResultado.Size = New System.Drawing.Size(202, 22)
        Me.ProInvResultado.Text = "Resultado"
        '
        'ProEstadisticas
        '
        Me.ProEstadisticas.Name = "ProEstadisticas"
        Me.ProEstadisticas.Size = New System.Drawing.Size(188, 22)
        Me.ProEstadisticas.Text = "Estadisticas"
        '
        'mnuVentas
        '
        Me.mnuVentas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VenCotizar, Me.VenReimprimirCotizaciones, Me.ToolStripSeparator1, Me.VenOperarCaja, Me.VenCorteDeCaja, Me.VenReimprimirVentas, Me.VenCancelarVentas, Me.VenCerrarCaja, Me.ToolStripSeparator2, Me.VenDevoluciones, Me.VenAbonarACreditos, Me.VenPagarServicios, Me.VenReportes, Me.EstadisticasToolStripMenuItem})
        Me.mnuVentas.Name = "mnuVentas"
        Me.mnuVentas.Size = New System.Drawing.Size(53, 20)
        Me.mnuVentas.Text = "Ventas"
        '
        'VenCotizar
        '
        Me.VenCotizar.Name = "VenCotizar"
        Me.VenCotizar.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.VenCotizar.Size = New System.Drawing.Size(201, 22)
        Me.VenCotizar.Text = "Cotizar"
        '
        'VenReimprimirCotizaciones
        '
        Me.VenReimprimirCotizaciones.Name = "VenReimprimirCotizaciones"
        Me.VenReimprimirCotizaciones.Size = New System.Drawing.Size(201, 22)
        Me.VenReimprimirCotizaciones.Text = "Reimprimir cotizaciones"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        'VenOperarCaja
        '
        Me.VenOperarCaja.Name = "VenOperarCaja"
        Me.VenOperarCaja.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.VenOperarCaja.Size = New System.Drawing.Size(201, 22)
        Me.VenOperarCaja.Text = "Operar caja"
        '
        'VenCorteDeCaja
        '
        Me.VenCorteDeCaja.Name = "VenCorteDeCaja"
        Me.VenCorteDeCaja.Size = New System.Drawing.Size(201, 22)
        Me.VenCorteDeCaja.Text = "Corte de caja"
        '
        'VenReimprimirVentas
        '
        Me.VenReimprimirVentas.Name = "VenReimprimirVentas"
        Me.VenReimprimirVentas.Size = New System.Drawing.Size(201, 22)
        Me.VenReimprimirVentas.Text = "Reimprimir ventas"
        '
        'VenCancelarVentas
        '
        Me.VenCancelarVentas.Name = "VenCancelarVentas"
        Me.VenCancelarVentas.Size = New System.Drawing.Size(201, 22)
        Me.VenCancelarVentas.Text = "Cancelar ventas"
        '
        'VenCerrarCaja
        '
        Me.VenCerrarCaja.Name = "VenCerrarCaja"
        Me.VenCerrarCaja.Size = New System.Drawing.Size(201, 22)
        Me.VenCerrarCaja.Text = "Cerrar caja"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
        '
        'VenDevoluciones
        '
        Me.VenDevoluciones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VenNDCCambiarProductosDeUnaVenta, Me.VenNDCDevolucion, Me.VenNDCMembreteYLeyenda, Me.VenNDCReportesDeNotasDeCredito})
        Me.VenDevoluciones.Name = "VenDevoluciones"
        Me.VenDevoluciones.Size = New System.Drawing.Size(201, 22)
        Me.VenDevoluciones.Text = "Devoluciones"
        '
        'VenNDCCambiarProductosDeUnaVenta
        '
        Me.VenNDCCambiarProductosDeUnaVenta.Name = "VenNDCCambiarProductosDeUnaVenta"
        Me.VenNDCCambiarProductosDeUnaVenta.Size = New System.Drawing.Size(247, 22)
        Me.VenNDCCambiarProductosDeUnaVenta.Text = "Cambiar productos de una venta"
        '
        'VenNDCDevolucion
        '
        Me.VenNDCDevolucion.Name = "VenNDCDevolucion"
        Me.VenNDCDevolucion.Size = New System.Drawing.Size(247, 22)
        Me.VenNDCDevolucion.Text = "Devolucion"
        '
        'VenNDCMembreteYLeyenda
        '
        Me.VenNDCMembreteYLeyenda.Name = "VenNDCMembreteYLeyenda"
        Me.VenNDCMembreteYLeyenda.Size = New System.Drawing.Size(247, 22)
        Me.VenNDCMembreteYLeyenda.Text = "Membrete y Leyenda"
        '
        'VenNDCReportesDeNotasDeCredito
        '
        Me.VenNDCReportesDeNotasDeCredito.Name = "VenNDCReportesDeNotasDeCredito"
        Me.VenNDCReportesDeNotasDeCredito.Size = New System.Drawing.Size(247, 22)
        Me.VenNDCReportesDeNotasDeCredito.Text = "Reportes de notas de credito"
        '
        'VenAbonarACreditos
        '
        Me.VenAbonarACreditos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VenAACAbonarCredito, Me.VenAACReporteDeAbonosACredito})
        Me.VenAbonarACreditos.Name = "VenAbonarACreditos"
        Me.VenAbonarACreditos.Size = New System.Drawing.Size(201, 22)
        Me.VenAbonarACreditos.Text = "Abonar a créditos"
        '
        'VenAACAbonarCredito
        '
        Me.VenAACAbonarCredito.Name = "VenAACAbonarCredito"
        Me.VenAACAbonarCredito.Size = New System.Drawing.Size(222, 22)
        Me.VenAACAbonarCredito.Text = "Abonar crédito"
        '
        'VenAACReporteDeAbonosACredito
        '
        Me.VenAACReporteDeAbonosACredito.Name = "VenAACReporteDeAbonosACredito"
        Me.VenAACReporteDeAbonosACredito.Size = New System.Drawing.Size(222, 22)
        Me.VenAACReporteDeAbonosACredito.Text = "Reporte de abonos a credito"
        '
        'VenPagarServicios
        '
        Me.VenPagarServicios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VenPSPagoDeServicios, Me.VenPSReporteDePagoDeServicios})
        Me.VenPagarServicios.Name = "VenPagarServicios"
        Me.VenPagarServicios.Size = New System.Drawing.Size(201, 22)
        Me.VenPagarServicios.Text = "Pagar servicios"
        '
        'VenPSPagoDeServicios
        '
        Me.VenPSPagoDeServicios.Name = "VenPSPagoDeServicios"
        Me.VenPSPagoDeServicios.Size = New System.Drawing.Size(230, 22)
        Me.VenPSPagoDeServicios.Text = "Pago de servicios"
        '
        'VenPSReporteDePagoDeServicios
        '
        Me.VenPSReporteDePagoDeServicios.Name = "VenPSReporteDePagoDeServicios"
        Me.VenPSReporteDePagoDeServicios.Size = New System.Drawing.Size(230, 22)
        Me.VenPSReporteDePagoDeServicios.Text = "Reportes de pago de servicios"
        '
        'VenReportes
        '
        Me.VenReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VenRepProductosVendidos, Me.VenRepDetalleDeMovimientos, Me.VenRepResumenDeMovimientos, Me.VenRepGeneralDeVentas, Me.VenRepMetodoYFormaDePago, Me.VenRepUtilidadPorVentas, Me.VenRepComisionPorVentas, Me.VenRepProductoConSobreVenta, Me.VenRepExistenciasPorVenta})
        Me.VenReportes.Name = "VenReportes"
        Me.VenReportes.Size = New System.Drawing.Size(201, 22)
        Me.VenReportes.Text = "Reportes"
        '
        'VenRepProductosVendidos
        '
        Me.VenRepProductosVendidos.Name = "VenRepProductosVendidos"
        Me.VenRepProductosVendidos.Size = New System.Drawing.Size(212, 22)
        Me.VenRepProductosVendidos.Text = "Productos vendidos"
        '
        'VenRepDetalleDeMovimientos
        '
        Me.VenRepDetalleDeMovimientos.Name = "VenRepDetalleDeMovimientos"
        Me.VenRepDetalleDeMovimientos.Size = New System.Drawing.Size(212, 22)
        Me.VenRepDetalleDeMovimientos.Text = "Detalle de movimientos"
        '
        'VenRepResumenDeMovimientos
        '
        Me.VenRepResumenDeMovimientos.Name = "VenRepResumenDeMovimientos"
        Me.VenRepResumenDeMovimientos.Size = New System.Drawing.Size(212, 22)
        Me.VenRepResumenDeMovimientos.Text = "Resumen de movimientos"
        '
        'VenRepGeneralDeVentas
        '
        Me.VenRepGeneralDeVentas.Name = "VenRepGeneralDeVentas"
        Me.VenRepGeneralDeVentas.Size = New System.Drawing.Size(212, 22)
        Me.VenRepGeneralDeVentas.Text = "General de ventas"
        '
        'VenRepMetodoYFormaDePago
        '
        Me.VenRepMetodoYFormaDePago.Name = "VenRepMetodoYFormaDePago"
        Me.VenRepMetodoYFormaDePago.Size = New System.Drawing.Size(212, 22)
        Me.VenRepMetodoYFormaDePago.Text = "Metodo y forma de pago"
        '
        'VenRepUtilidadPorVentas
        '
        Me.VenRepUtilidadPorVentas.Name = "VenRepUtilidadPorVentas"
        Me.VenRepUtilidadPorVentas.Size = New System.Drawing.Size(212, 22)
        Me.VenRepUtilidadPorVentas.Text = "Utilidad por ventas"
        '
        'VenRepComisionPorVentas
        '
        Me.VenRepComisionPorVentas.Name = "VenRepComisionPorVentas"
        Me.VenRepComisionPorVentas.Size = New System.Drawing.Size(212, 22)
        Me.VenRepComisionPorVentas.Text = "Comision por ventas"
        '
        'VenRepProductoConSobreVenta
        '
        Me.VenRepProductoConSobreVenta.Name = "VenRepProductoConSobreVenta"
        Me.VenRepProductoConSobreVenta.Size = New System.Drawing.Size(212, 22)
        Me.VenRepProductoConSobreVenta.Text = "Producto con sobre venta"
        '
        'VenRepExistenciasPorVenta
        '
        Me.VenRepExistenciasPorVenta.Name = "VenRepExistenciasPorVenta"
        Me.VenRepExistenciasPorVenta.Size = New System.Drawing.Size(212, 22)
        Me.VenRepExistenciasPorVenta.Text = "Existencias por venta"
        '
        'EstadisticasToolStripMenuItem
        '
        Me.EstadisticasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VenEstVentasDiariasPorProducto, Me.VenEstVentasMensualesPorProducto, Me.VenEstCompraVentaUtilidadDiaria})
        Me.EstadisticasToolStripMenuItem.Name = "EstadisticasToolStripMenuItem"
        Me.EstadisticasToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.EstadisticasToolStripMenuItem.Text = "Estadisticas"
        '
        'VenEstVentasDiariasPorProducto
        '
        Me.VenEstVentasDiariasPorProducto.Image = CType(resources.GetObject("VenEstVentasDiariasPorProducto.Image"), System.Drawing.Image)
        Me.VenEstVentasDiariasPorProducto.Name = "VenEstVentasDiariasPorProducto"
        Me.VenEstVentasDiariasPorProducto.Size = New System.Drawing.Size(240, 22)
        Me.VenEstVentasDiariasPorProducto.Text = "Ventas diarias por producto"
        '
        'VenEstVentasMensualesPorProducto
        '
        Me.VenEstVentasMensualesPorProducto.Image = CType(resources.GetObject("VenEstVentasMensualesPorProducto.Image"), System.Drawing.Image)
        Me.VenEstVentasMensualesPorProducto.Name = "VenEstVentasMensualesPorProducto"
        Me.VenEstVentasMensualesPorProducto.Size = New System.Drawing.Size(240, 22)
        Me.VenEstVentasMensualesPorProducto.Text = "Ventas mensuales por producto"
        '
        'VenEstCompraVentaUtilidadDiaria
        '
        Me.VenEstCompraVentaUtilidadDiaria.Name = "VenEstCompraVentaUtilidadDiaria"
        Me.VenEstCompraVentaUtilidadDiaria.Size = New System.Drawing.Size(240, 22)
        Me.VenEstCompraVentaUtilidadDiaria.Text = "Compra Venta Utilidad diaria"
        '
        'mnuFacturas
        '
        Me.mnuFacturas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacFacturarTicket, Me.FacFacturaGlobal, Me.FacFacturarInteresYGastos, Me.FacCancelarFactura, Me.FacCancelarFacturaGlobal, Me.FacFacturasCanceladas, Me.FacFacturasGlobalesCanceladas, Me.FacReportesDeFacturacion, Me.FacCargarDescargar})
        Me.mnuFacturas.Name = "mnuFacturas"
        Me.mnuFacturas.Size = New System.Drawing.Size(63, 20)
        Me.mnuFacturas.Text = "Facturas"
        '
        'FacFacturarTicket
        '
        Me.FacFacturarTicket.Name = "FacFacturarTicket"
        Me.FacFacturarTicket.Size = New System.Drawing.Size(226, 22)
        Me.FacFacturarTicket.Text = "Facturar ticket"
        '
        'FacFacturaGlobal
        '
        Me.FacFacturaGlobal.Name = "FacFacturaGlobal"
        Me.FacFacturaGlobal.Size = New System.Drawing.Size(226, 22)
        Me.FacFacturaGlobal.Text = "Factura global"
        '
        'FacFacturarInteresYGastos
        '
        Me.FacFacturarInteresYGastos.Name = "FacFacturarInteresYGastos"
        Me.FacFacturarInteresYGastos.Size = New System.Drawing.Size(226, 22)
        Me.FacFacturarInteresYGastos.Text = "Facturar interes y gastos"
        '
        'FacCancelarFactura
        '
        Me.FacCancelarFactura.Name = "FacCancelarFactura"
        Me.FacCancelarFactura.Size = New System.Drawing.Size(226, 22)
        Me.FacCancelarFactura.Text = "Cancelar factura"
        '
        'FacCancelarFacturaGlobal
        '
        Me.FacCancelarFacturaGlobal.Name = "FacCancelarFacturaGlobal"
        Me.FacCancelarFacturaGlobal.Size = New System.Drawing.Size(226, 22)
        Me.FacCancelarFacturaGlobal.Text = "Cancelar factura global"
        '
        'FacFacturasCanceladas
        '
        Me.FacFacturasCanceladas.Name = "FacFacturasCanceladas"
        Me.FacFacturasCanceladas.Size = New System.Drawing.Size(226, 22)
        Me.FacFacturasCanceladas.Text = "Facturas canceladas"
        '
        'FacFacturasGlobalesCanceladas
        '
        Me.FacFacturasGlobalesCanceladas.Name = "FacFacturasGlobalesCanceladas"
        Me.FacFacturasGlobalesCanceladas.Size = New System.Drawing.Size(226, 22)
        Me.FacFacturasGlobalesCanceladas.Text = "Facturas globales canceladas"
        '
        'FacReportesDeFacturacion
        '
        Me.FacReportesDeFacturacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacRDFFacturasEmitidas, Me.FacRDFFacturasCanceladas})
        Me.FacReportesDeFacturacion.Name = "FacReportesDeFacturacion"
        Me.FacReportesDeFacturacion.Size = New System.Drawing.Size(226, 22)
        Me.FacReportesDeFacturacion.Text = "Reportes de facturacion"
        '
        'FacRDFFacturasEmitidas
        '
        Me.FacRDFFacturasEmitidas.Name = "FacRDFFacturasEmitidas"
        Me.FacRDFFacturasEmitidas.Size = New System.Drawing.Size(179, 22)
        Me.FacRDFFacturasEmitidas.Text = "Facturas emitidas"
        '
        'FacRDFFacturasCanceladas
        '
        Me.FacRDFFacturasCanceladas.Name = "FacRDFFacturasCanceladas"
        Me.FacRDFFacturasCanceladas.Size = New System.Drawing.Size(179, 22)
        Me.FacRDFFacturasCanceladas.Text = "Facturas canceladas"
        '
        'FacCargarDescargar
        '
        Me.FacCargarDescargar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacCDFacturasPUE, Me.FacCDFacturasPPD, Me.FacCDCancelaciones, Me.FacCDFacturasGlobales})
        Me.FacCargarDescargar.Name = "FacCargarDescargar"
        Me.FacCargarDescargar.Size = New System.Drawing.Size(226, 22)
        Me.FacCargarDescargar.Text = "Cargar / Descargar"
        '
        'FacCDFacturasPUE
        '
        Me.FacCDFacturasPUE.Name = "FacCDFacturasPUE"
        Me.FacCDFacturasPUE.Size = New System.Drawing.Size(165, 22)
        Me.FacCDFacturasPUE.Text = "Facturas PUE"
        '
        'FacCDFacturasPPD
        '
        Me.FacCDFacturasPPD.Name = "FacCDFacturasPPD"
        Me.FacCDFacturasPPD.Size = New System.Drawing.Size(165, 22)
        Me.FacCDFacturasPPD.Text = "Facturas PPD"
        '
        'FacCDCancelaciones
        '
        Me.FacCDCancelaciones.Name = "FacCDCancelaciones"
        Me.FacCDCancelaciones.Size = New System.Drawing.Size(165, 22)
        Me.FacCDCancelaciones.Text = "Cancelaciones"
        '
        'FacCDFacturasGlobales
        '
        Me.FacCDFacturasGlobales.Name = "FacCDFacturasGlobales"
        Me.FacCDFacturasGlobales.Size = New System.Drawing.Size(165, 22)
        Me.FacCDFacturasGlobales.Text = "Facturas globales"
        '
        'mnuTerceros
        '
        Me.mnuTerceros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerProveedores, Me.TerClientes, Me.TerTransportistas, Me.TerBancos})
        Me.mnuTerceros.Name = "mnuTerceros"
        Me.mnuTerceros.Size = New System.Drawing.Size(63, 20)
        Me.mnuTerceros.Text = "Terceros"
        '
        'TerProveedores
        '
        Me.TerProveedores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerProCatalogo, Me.SeparadorCatalogoProveedores, Me.TerProCuentasPorPagar, Me.TerProPagosDiarios, Me.TerProPedidos, Me.TerProDevolucionesAProveedor, Me.TerProNotasDeCredito, Me.TerProReportesDeCompras})
        Me.TerProveedores.Name = "TerProveedores"
        Me.TerProveedores.Size = New System.Drawing.Size(147, 22)
        Me.TerProveedores.Text = "Proveedores"
        '
        'TerProCatalogo
        '
        Me.TerProCatalogo.Name = "TerProCatalogo"
        Me.TerProCatalogo.Size = New System.Drawing.Size(211, 22)
        Me.TerProCatalogo.Text = "Catálogo"
        '
        'SeparadorCatalogoProveedores
        '
        Me.SeparadorCatalogoProveedores.Name = "SeparadorCatalogoProveedores"
        Me.SeparadorCatalogoProveedores.Size = New System.Drawing.Size(208, 6)
        '
        'TerProCuentasPorPagar
        '
        Me.TerProCuentasPorPagar.Name = "TerProCuentasPorPagar"
        Me.TerProCuentasPorPagar.Size = New System.Drawing.Size(211, 22)
        Me.TerProCuentasPorPagar.Text = "Cuentas por pagar"
        '
        'TerProPagosDiarios
        '
        Me.TerProPagosDiarios.Name = "TerProPagosDiarios"
        Me.TerProPagosDiarios.Size = New System.Drawing.Size(211, 22)
        Me.TerProPagosDiarios.Text = "Pagos diarios"
        '
        'TerProPedidos
        '
        Me.TerProPedidos.Name = "TerProPedidos"
        Me.TerProPedidos.Size = New System.Drawing.Size(211, 22)
        Me.TerProPedidos.Text = "Pedidos"
        '
        'TerProDevolucionesAProveedor
        '
        Me.TerProDevolucionesAProveedor.Name = "TerProDevolucionesAProveedor"
        Me.TerProDevolucionesAProveedor.Size = New System.Drawing.Size(211, 22)
        Me.TerProDevolucionesAProveedor.Text = "Devoluciones a proveedor"
        '
        'TerProNotasDeCredito
        '
        Me.TerProNotasDeCredito.Name = "TerProNotasDeCredito"
        Me.TerProNotasDeCredito.Size = New System.Drawing.Size(211, 22)
        Me.TerProNotasDeCredito.Text = "Notas de crédito"
        '
        'TerProReportesDeCompras
        '
        Me.TerProReportesDeCompras.Name = "TerProReportesDeCompras"
        Me.TerProReportesDeCompras.Size = New System.Drawing.Size(211, 22)
        Me.TerProReportesDeCompras.Text = "Reportes de compras"
        '
        'TerClientes
        '
        Me.TerClientes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerCliCatalogo, Me.TerCliGruposOEmpresas, Me.TerCliSubClientes, Me.TerCliCuentasPorCobrar, Me.TerCliCobranzaDiaria, Me.TerCliDevoluciones, Me.TerCliEstadoDeCuenta, Me.TerCliReportes})
        Me.TerClientes.Name = "TerClientes"
        Me.TerClientes.Size = New System.Drawing.Size(147, 22)
        Me.TerClientes.Text = "Clientes"
        '
        'TerCliCatalogo
        '
        Me.TerCliCatalogo.Name = "TerCliCatalogo"
        Me.TerCliCatalogo.Size = New System.Drawing.Size(175, 22)
        Me.TerCliCatalogo.Text = "Catálogo"
        '
        'TerCliGruposOEmpresas
        '
        Me.TerCliGruposOEmpresas.Name = "TerCliGruposOEmpresas"
        Me.TerCliGruposOEmpresas.Size = New System.Drawing.Size(175, 22)
        Me.TerCliGruposOEmpresas.Text = "Grupos o Empresas"
        '
        'TerCliSubClientes
        '
        Me.TerCliSubClientes.Name = "TerCliSubClientes"
        Me.TerCliSubClientes.Size = New System.Drawing.Size(175, 22)
        Me.TerCliSubClientes.Text = "Sub Clientes"
        '
        'TerCliCuentasPorCobrar
        '
        Me.TerCliCuentasPorCobrar.Name = "TerCliCuentasPorCobrar"
        Me.TerCliCuentasPorCobrar.Size = New System.Drawing.Size(175, 22)
        Me.TerCliCuentasPorCobrar.Text = "Cuentas por cobrar"
        '
        'TerCliCobranzaDiaria
        '
        Me.TerCliCobranzaDiaria.Name = "TerCliCobranzaDiaria"
        Me.TerCliCobranzaDiaria.Size = New System.Drawing.Size(175, 22)
        Me.TerCliCobranzaDiaria.Text = "Cobranza diaria"
        '
        'TerCliDevoluciones
        '
        Me.TerCliDevoluciones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerCliCambiarProductosDeUnaVenta, Me.TerCliDevDevolucion, Me.TerCliMembreteYLeyenda, Me.TerCliDevReporteDeNotasDeCredito})
        Me.TerCliDevoluciones.Name = "TerCliDevoluciones"
        Me.TerCliDevoluciones.Size = New System.Drawing.Size(175, 22)
        Me.TerCliDevoluciones.Text = "Devoluciones"
        '
        'TerCliCambiarProductosDeUnaVenta
        '
        Me.TerCliCambiarProductosDeUnaVenta.Name = "TerCliCambiarProductosDeUnaVenta"
        Me.TerCliCambiarProductosDeUnaVenta.Size = New System.Drawing.Size(247, 22)
        Me.TerCliCambiarProductosDeUnaVenta.Text = "Cambiar productos de una venta"
        '
        'TerCliDevDevolucion
        '
        Me.TerCliDevDevolucion.Name = "TerCliDevDevolucion"
        Me.TerCliDevDevolucion.Size = New System.Drawing.Size(247, 22)
        Me.TerCliDevDevolucion.Text = "Devolución"
        '
        'TerCliMembreteYLeyenda
        '
        Me.TerCliMembreteYLeyenda.Name = "TerCliMembreteYLeyenda"
        Me.TerCliMembreteYLeyenda.Size = New System.Drawing.Size(247, 22)
        Me.TerCliMembreteYLeyenda.Text = "Membrete y leyenda"
        '
        'TerCliDevReporteDeNotasDeCredito
        '
        Me.TerCliDevReporteDeNotasDeCredito.Name = "TerCliDevReporteDeNotasDeCredito"
        Me.TerCliDevReporteDeNotasDeCredito.Size = New System.Drawing.Size(247, 22)
        Me.TerCliDevReporteDeNotasDeCredito.Text = "Reporte de notas de crédito"
        '
        'TerCliEstadoDeCuenta
        '
        Me.TerCliEstadoDeCuenta.Name = "TerCliEstadoDeCuenta"
        Me.TerCliEstadoDeCuenta.Size = New System.Drawing.Size(175, 22)
        Me.TerCliEstadoDeCuenta.Text = "Estado de cuenta"
        '
        'TerCliReportes
        '
        Me.TerCliReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerCliRepPreciosPorCliente, Me.TerCliRepProductosPorCliente})
        Me.TerCliReportes.Name = "TerCliReportes"
        Me.TerCliReportes.Size = New System.Drawing.Size(175, 22)
        Me.TerCliReportes.Text = "Reportes"
        '
        'TerCliRepPreciosPorCliente
        '
        Me.TerCliRepPreciosPorCliente.Name = "TerCliRepPreciosPorCliente"
        Me.TerCliRepPreciosPorCliente.Size = New System.Drawing.Size(187, 22)
        Me.TerCliRepPreciosPorCliente.Text = "Precios por cliente"
        '
        'TerCliRepProductosPorCliente
        '
        Me.TerCliRepProductosPorCliente.Name = "TerCliRepProductosPorCliente"
        Me.TerCliRepProductosPorCliente.Size = New System.Drawing.Size(187, 22)
        Me.TerCliRepProductosPorCliente.Text = "Productos por cliente"
        '
        'TerTransportistas
        '
        Me.TerTransportistas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerTraCartaPorte, Me.TerTraReportes})
        Me.TerTransportistas.Name = "TerTransportistas"
        Me.TerTransportistas.Size = New System.Drawing.Size(147, 22)
        Me.TerTransportistas.Text = "Transportistas"
        '
        'TerTraCartaPorte
        '
        Me.TerTraCartaPorte.Name = "TerTraCartaPorte"
        Me.TerTraCartaPorte.Size = New System.Drawing.Size(133, 22)
        Me.TerTraCartaPorte.Text = "Carta Porte"
        '
        'TerTraReportes
        '
        Me.TerTraReportes.Name = "TerTraReportes"
        Me.TerTraReportes.Size = New System.Drawing.Size(133, 22)
        Me.TerTraReportes.Text = "Reportes"
        '
        'TerBancos
        '
        Me.TerBancos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerBanCatalogoSAT, Me.TerBanTiposDeMonedaSAT, Me.TerBanSPEI, Me.TerBanReportes})
        Me.TerBancos.Name = "TerBancos"
        Me.TerBancos.Size = New System.Drawing.Size(147, 22)
        Me.TerBancos.Text = "Bancos"
        '
        'TerBanCatalogoSAT
        '
        Me.TerBanCatalogoSAT.Name = "TerBanCatalogoSAT"
        Me.TerBanCatalogoSAT.Size = New System.Drawing.Size(189, 22)
        Me.TerBanCatalogoSAT.Text = "Catálogo SAT"
        '
        'TerBanTiposDeMonedaSAT
        '
        Me.TerBanTiposDeMonedaSAT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerBanTDMCatalogo, Me.TerBanTDMHistorialDeTiposDeCambio})
        Me.TerBanTiposDeMonedaSAT.Name = "TerBanTiposDeMonedaSAT"
        Me.TerBanTiposDeMonedaSAT.Size = New System.Drawing.Size(189, 22)
        Me.TerBanTiposDeMonedaSAT.Text = "Tipos de moneda SAT"
        '
        'TerBanTDMCatalogo
        '
        Me.TerBanTDMCatalogo.Name = "TerBanTDMCatalogo"
        Me.TerBanTDMCatalogo.Size = New System.Drawing.Size(222, 22)
        Me.TerBanTDMCatalogo.Text = "Catalogo"
        '
        'TerBanTDMHistorialDeTiposDeCambio
        '
        Me.TerBanTDMHistorialDeTiposDeCambio.Name = "TerBanTDMHistorialDeTiposDeCambio"
        Me.TerBanTDMHistorialDeTiposDeCambio.Size = New System.Drawing.Size(222, 22)
        Me.TerBanTDMHistorialDeTiposDeCambio.Text = "Historial de tipos de cambio"
        '
        'TerBanSPEI
        '
        Me.TerBanSPEI.Name = "TerBanSPEI"
        Me.TerBanSPEI.Size = New System.Drawing.Size(189, 22)
        Me.TerBanSPEI.Text = "SPEI"
        '
        'TerBanReportes
        '
        Me.TerBanReportes.Name = "TerBanReportes"
        Me.TerBanReportes.Size = New System.Drawing.Size(189, 22)
        Me.TerBanReportes.Text = "Reportes"
        '
        'mnuPersonal
        '
        Me.mnuPersonal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PerCatalogo, Me.PerControlDeIngreso, Me.PerBitacoraES})
        Me.mnuPersonal.Name = "mnuPersonal"
        Me.mnuPersonal.Size = New System.Drawing.Size(64, 20)
        Me.mnuPersonal.Text = "Personal"
        '
        'PerCatalogo
        '
        Me.PerCatalogo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PerCatGrupos, Me.PerCatTipoDeEmpleado, Me.PerCatNivelDeEscalafon, Me.PerCatHorarios, Me.PerCatPlazas, Me.PerCatPercepciones, Me.PerCatDeducciones, Me.PerCatEmpleados})
        Me.PerCatalogo.Name = "PerCatalogo"
        Me.PerCatalogo.Size = New System.Drawing.Size(213, 22)
        Me.PerCatalogo.Text = "Catálogos"
        '
        'PerCatGrupos
        '
        Me.PerCatGrupos.Name = "PerCatGrupos"
        Me.PerCatGrupos.Size = New System.Drawing.Size(170, 22)
        Me.PerCatGrupos.Text = "Grupos"
        '
        'PerCatTipoDeEmpleado
        '
        Me.PerCatTipoDeEmpleado.Name = "PerCatTipoDeEmpleado"
        Me.PerCatTipoDeEmpleado.Size = New System.Drawing.Size(170, 22)
        Me.PerCatTipoDeEmpleado.Text = "Tipo de empleado"
        '
        'PerCatNivelDeEscalafon
        '
        Me.PerCatNivelDeEscalafon.Name = "PerCatNivelDeEscalafon"
        Me.PerCatNivelDeEscalafon.Size = New System.Drawing.Size(170, 22)
        Me.PerCatNivelDeEscalafon.Text = "Nivel de escalafon"
        '
        'PerCatHorarios
        '
        Me.PerCatHorarios.Name = "PerCatHorarios"
        Me.PerCatHorarios.Size = New System.Drawing.Size(170, 22)
        Me.PerCatHorarios.Text = "Horarios"
        '
        'PerCatPlazas
        '
        Me.PerCatPlazas.Name = "PerCatPlazas"
        Me.PerCatPlazas.Size = New System.Drawing.Size(170, 22)
        Me.PerCatPlazas.Text = "Plazas"
        '
        'PerCatPercepciones
        '
        Me.PerCatPercepciones.Enabled = False
        Me.PerCatPercepciones.Name = "PerCatPercepciones"
        Me.PerCatPercepciones.Size = New System.Drawing.Size(170, 22)
        Me.PerCatPercepciones.Text = "Percepciones"
        '
        'PerCatDeducciones
        '
        Me.PerCatDeducciones.Enabled = False
        Me.PerCatDeducciones.Name = "PerCatDeducciones"
        Me.PerCatDeducciones.Size = New System.Drawing.Size(170, 22)
        Me.PerCatDeducciones.Text = "Deducciones"
        '
        'PerCatEmpleados
        '
        Me.PerCatEmpleados.Name = "PerCatEmpleados"
        Me.PerCatEmpleados.Size = New System.Drawing.Size(170, 22)
        Me.PerCatEmpleados.Text = "Empleados"
        '
        'PerControlDeIngreso
        '
        Me.PerControlDeIngreso.Name = "PerControlDeIngreso"
        Me.PerControlDeIngreso.Size = New System.Drawing.Size(213, 22)
        Me.PerControlDeIngreso.Text = "Control de Ingreso"
        '
        'PerBitacoraES
        '
        Me.PerBitacoraES.Name = "PerBitacoraES"
        Me.PerBitacoraES.Size = New System.Drawing.Size(213, 22)
        Me.PerBitacoraES.Text = "Bitacora Entradas y Salidas"
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerrConfiguraGeneradorDeCodigos, Me.HerrGeneradorDeCodigos, Me.HerrGenerarToken, Me.HerrSeparador1, Me.HerrActualizarXMLs, Me.HerrSeparador2, Me.HerrConfigurarAccesoAlSistema, Me.HerrDescargarArchivoLlave, Me.HerrVer, Me.HerrVentanas, Me.HerrConfigurarEquipo})
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(90, 20)
        Me.mnuHerramientas.Text = "Herramientas"
        '
        'HerrConfiguraGeneradorDeCodigos
        '
        Me.HerrConfiguraGeneradorDeCodigos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerCGCConfiguraGenerador, Me.HerCGCCapturaNivel1, Me.HerCGCCapturaNivel2, Me.HerCGCCapturaNivel3, Me.HerCGCCapturaNivel4, Me.HerCGCCapturaNivel5, Me.HerCGCCapturaNivel6})
        Me.HerrConfiguraGeneradorDeCodigos.Name = "HerrConfiguraGeneradorDeCodigos"
        Me.HerrConfiguraGeneradorDeCodigos.Size = New System.Drawing.Size(245, 22)
        Me.HerrConfiguraGeneradorDeCodigos.Text = "Configura generador de códigos"
        '
        'HerCGCConfiguraGenerador
        '
        Me.HerCGCConfiguraGenerador.Name = "HerCGCConfiguraGenerador"
        Me.HerCGCConfiguraGenerador.Size = New System.Drawing.Size(185, 22)
        Me.HerCGCConfiguraGenerador.Text = "Configura Generador"
        '
        'HerCGCCapturaNivel1
        '
        Me.HerCGCCapturaNivel1.Name = "HerCGCCapturaNivel1"
        Me.HerCGCCapturaNivel1.Size = New System.Drawing.Size(185, 22)
        Me.HerCGCCapturaNivel1.Text = "Captura nivel 1"
        '
        'HerCGCCapturaNivel2
        '
        Me.HerCGCCapturaNivel2.Name = "HerCGCCapturaNivel2"
        Me.HerCGCCapturaNivel2.Size = New System.Drawing.Size(185, 22)
        Me.HerCGCCapturaNivel2.Text = "Captura nivel 2"
        '
        'HerCGCCapturaNivel3
        '
        Me.HerCGCCapturaNivel3.Name = "HerCGCCapturaNivel3"
        Me.HerCGCCapturaNivel3.Size = New System.Drawing.Size(185, 22)
        Me.HerCGCCapturaNivel3.Text = "Captura nivel 3"
        '
        'HerCGCCapturaNivel4
        '
        Me.HerCGCCapturaNivel4.Name = "HerCGCCapturaNivel4"
        Me.HerCGCCapturaNivel4.Size = New System.Drawing.Size(185, 22)
        Me.HerCGCCapturaNivel4.Text = "Captura nivel 4"
        '
        'HerCGCCapturaNivel5
        '
        Me.HerCGCCapturaNivel5.Name = "HerCGCCapturaNivel5"
        Me.HerCGCCapturaNivel5.Size = New System.Drawing.Size(185, 22)
        Me.HerCGCCapturaNivel5.Text = "Captura nivel 5"
        '
        'HerCGCCapturaNivel6
        '
        Me.HerCGCCapturaNivel6.Name = "HerCGCCapturaNivel6"
        Me.HerCGCCapturaNivel6.Size = New System.Drawing.Size(185, 22)
        Me.HerCGCCapturaNivel6.Text = "Captura nivel 6"
        '
        'HerrGeneradorDeCodigos
        '
        Me.HerrGeneradorDeCodigos.Name = "HerrGeneradorDeCodigos"
        Me.HerrGeneradorDeCodigos.Size = New System.Drawing.Size(245, 22)
        Me.HerrGeneradorDeCodigos.Text = "Generador de códigos"
        '
        'HerrGenerarToken
        '
        Me.HerrGenerarToken.Name = "HerrGenerarToken"
        Me.HerrGenerarToken.Size = New System.Drawing.Size(245, 22)
        Me.HerrGenerarToken.Text = "Generar Token"
        '
        'HerrSeparador1
        '
        Me.HerrSeparador1.Name = "HerrSeparador1"
        Me.HerrSeparador1.Size = New System.Drawing.Size(242, 6)
        '
        'HerrActualizarXMLs
        '
        Me.HerrActualizarXMLs.Name = "HerrActualizarXMLs"
        Me.HerrActualizarXMLs.Size = New System.Drawing.Size(245, 22)
        Me.HerrActualizarXMLs.Text = "ActualizarXMLs"
        '
        'HerrSeparador2
        '
        Me.HerrSeparador2.Name = "HerrSeparador2"
        Me.HerrSeparador2.Size = New System.Drawing.Size(242, 6)
        '
        'HerrConfigurarAccesoAlSistema
        '
        Me.HerrConfigurarAccesoAlSistema.Name = "HerrConfigurarAccesoAlSistema"
        Me.HerrConfigurarAccesoAlSistema.Size = New System.Drawing.Size(245, 22)
        Me.HerrConfigurarAccesoAlSistema.Text = "Configurar acceso al sistema"
        '
        'HerrDescargarArchivoLlave
        '
        Me.HerrDescargarArchivoLlave.Name = "HerrDescargarArchivoLlave"
        Me.HerrDescargarArchivoLlave.Size = New System.Drawing.Size(245, 22)
        Me.HerrDescargarArchivoLlave.Text = "Descargar archivo llave"
        '
        'HerrVer
        '
        Me.HerrVer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerrVerBarraDeHerramientas, Me.HerrVerBarraDeEstado})
        Me.HerrVer.Name = "HerrVer"
        Me.HerrVer.Size = New System.Drawing.Size(245, 22)
        Me.HerrVer.Text = "Ver"
        '
        'HerrVerBarraDeHerramientas
        '
        Me.HerrVerBarraDeHerramientas.Name = "HerrVerBarraDeHerramientas"
        Me.HerrVerBarraDeHerramientas.Size = New System.Drawing.Size(208, 22)
        Me.HerrVerBarraDeHerramientas.Text = "Ver barra de herramientas"
        '
        'HerrVerBarraDeEstado
        '
        Me.HerrVerBarraDeEstado.Name = "HerrVerBarraDeEstado"
        Me.HerrVerBarraDeEstado.Size = New System.Drawing.Size(208, 22)
        Me.HerrVerBarraDeEstado.Text = "Ver barra de estado"
        '
        'HerrVentanas
        '
        Me.HerrVentanas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerrVenCascada, Me.HerrVenHorizontal, Me.HerrVenVertical, Me.HerrVenCerrarTodo})
        Me.HerrVentanas.Name = "HerrVentanas"
        Me.HerrVentanas.Size = New System.Drawing.Size(245, 22)
        Me.HerrVentanas.Text = "Ventanas"
        '
        'HerrVenCascada
        '
        Me.HerrVenCascada.Name = "HerrVenCascada"
        Me.HerrVenCascada.Size = New System.Drawing.Size(134, 22)
        Me.HerrVenCascada.Text = "Cascada"
        '
        'HerrVenHorizontal
        '
        Me.HerrVenHorizontal.Name = "HerrVenHorizontal"
        Me.HerrVenHorizontal.Size = New System.Drawing.Size(134, 22)
        Me.HerrVenHorizontal.Text = "Horizontal"
        '
        'HerrVenVertical
        '
        Me.HerrVenVertical.Name = "HerrVenVertical"
        Me.HerrVenVertical.Size = New System.Drawing.Size(134, 22)
        Me.HerrVenVertical.Text = "Vertical"
        '
        'HerrVenCerrarTodo
        '
        Me.HerrVenCerrarTodo.Name = "HerrVenCerrarTodo"
        Me.HerrVenCerrarTodo.Size = New System.Drawing.Size(134, 22)
        Me.HerrVenCerrarTodo.Text = "Cerrar todo"
        '
        'HerrConfigurarEquipo
        '
        Me.HerrConfigurarEquipo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerrCESeleccionarTapiz, Me.HerrCEConfigurarEsteEquipo})
        Me.HerrConfigurarEquipo.Name = "HerrConfigurarEquipo"
        Me.HerrConfigurarEquipo.Size = New System.Drawing.Size(245, 22)
        Me.HerrConfigurarEquipo.Text = "Configurar equipo"
        '
        'HerrCESeleccionarTapiz
        '
        Me.HerrCESeleccionarTapiz.Name = "HerrCESeleccionarTapiz"
        Me.HerrCESeleccionarTapiz.Size = New System.Drawing.Size(195, 22)
        Me.HerrCESeleccionarTapiz.Text = "Seleccionar Tapiz"
        '
        'HerrCEConfigurarEsteEquipo
        '
        Me.HerrCEConfigurarEsteEquipo.Name = "HerrCEConfigurarEsteEquipo"
        Me.HerrCEConfigurarEsteEquipo.Size = New System.Drawing.Size(195, 22)
        Me.HerrCEConfigurarEsteEquipo.Text = "Configurar este equipo"
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AyuAulaVirtual, Me.AyuSyraLor, Me.AyuHistorialDeActualizaciones, Me.ImpresoraUSB})
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(53, 20)
        Me.mnuAyuda.Text = "Ayuda"
        '
        'AyuAulaVirtual
        '
        Me.AyuAulaVirtual.Image = CType(resources.GetObject("AyuAulaVirtual.Image"), System.Drawing.Image)
        Me.AyuAulaVirtual.Name = "AyuAulaVirtual"
        Me.AyuAulaVirtual.Size = New System.Drawing.Size(221, 26)
        Me.AyuAulaVirtual.Text = "Aula virtual"
        '
        'AyuSyraLor
        '
        Me.AyuSyraLor.Image = CType(resources.GetObject("AyuSyraLor.Image"), System.Drawing.Image)
        Me.AyuSyraLor.Name = "AyuSyraLor"
        Me.AyuSyraLor.Size = New System.Drawing.Size(221, 26)
        Me.AyuSyraLor.Text = "Grupo-3S"
        '
        'ImpresoraUSB
        '
        Me.ImpresoraUSB.Enabled = False
        Me.ImpresoraUSB.Name = "ImpresoraUSB"
        Me.ImpresoraUSB.Size = New System.Drawing.Size(221, 26)
        Me.ImpresoraUSB.Text = "ImpresoraUSB"
        Me.ImpresoraUSB.Visible = False
        '
        'tbDisparaMSG
        '
        Me.tbDisparaMSG.BackColor = System.Drawing.Color.Yellow
        Me.tbDisparaMSG.Location = New System.Drawing.Point(4, 27)
        Me.tbDisparaMSG.Name = "tbDisparaMSG"
        Me.tbDisparaMSG.ReadOnly = True
        Me.tbDisparaMSG.Size = New System.Drawing.Size(20, 20)
        Me.tbDisparaMSG.TabIndex = 9
        Me.tbDisparaMSG.TabStop = False
        Me.tbDisparaMSG.Visible = False
        '
        'lblMensaje
        '
        Me.lblMensaje.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblMensaje.AutoSize = True
        Me.lblMensaje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMensaje.Location = New System.Drawing.Point(634, 5)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(2, 15)
        Me.lblMensaje.TabIndex = 11
        Me.lblMensaje.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMensaje.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTipoDeCambio, Me.cmbTiposDeCambio})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 428)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(699, 25)
        Me.ToolStrip1.TabIndex = 86
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnTipoDeCambio
        '
        Me.tsbtnTipoDeCambio.BackColor = System.Drawing.Color.Orange
        Me.tsbtnTipoDeCambio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnTipoDeCambio.Image = CType(resources.GetObject("tsbtnTipoDeCambio.Image"), System.Drawing.Image)
        Me.tsbtnTipoDeCambio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTipoDeCambio.Name = "tsbtnTipoDeCambio"
        Me.tsbtnTipoDeCambio.Size = New System.Drawing.Size(120, 22)
        Me.tsbtnTipoDeCambio.Text = "Tipo de cambio hoy:"
        '
        'cmbTiposDeCambio
        '
        Me.cmbTiposDeCambio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTiposDeCambio.DropDownWidth = 250
        Me.cmbTiposDeCambio.Name = "cmbTiposDeCambio"
        Me.cmbTiposDeCambio.Size = New System.Drawing.Size(250, 25)
        '
        'lblSqLite
        '
        Me.lblSqLite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSqLite.Location = New System.Drawing.Point(621, 5)
        Me.lblSqLite.Name = "lblSqLite"
        Me.lblSqLite.Size = New System.Drawing.Size(12, 15)
        Me.lblSqLite.TabIndex = 88
        Me.lblSqLite.Visible = False
        '
        'AyuHistorialDeActualizaciones
        '
        Me.AyuHistorialDeActualizaciones.Name = "AyuHistorialDeActualizaciones"
        Me.AyuHistorialDeActualizaciones.Size = New System.Drawing.Size(221, 26)
        Me.AyuHistorialDeActualizaciones.Text = "Historial de actualizaciones"
        '
        'mdiMenuPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(699, 453)
        Me.Controls.Add(Me.lblSqLite)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblMensaje)
        Me.Controls.Add(Me.tbDisparaMSG)
        Me.Controls.Add(Me.mnuMenuPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMenuPrincipal
        Me.Name = "mdiMenuPrincipal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuMenuPrincipal.ResumeLayout(False)
        Me.mnuMenuPrincipal.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
