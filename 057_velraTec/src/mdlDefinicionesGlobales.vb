''' <summary>
''' Holds the state and constants shared by the purchase forms and helpers. These are one DataSet
''' (pDGyCP) whose tables other code reads by name, currency fields that ObtenerMonedaPredeterminada
''' fills from it, display masks, operation-mode codes, column index sets for the tax, payment,
''' import and export grids and arrays, and module-level instances of the maintenance classes. A
''' module's fields live for the whole run, so every form reads and writes the same values, and a
''' value set by one screen is the one the next screen sees.
''' </summary>
Public Module mdlDefinicionesGlobales
    ''' <summary>
    ''' Must hold "ImpRetSAT", "ImpTraSAT" and "TdeMSAT" before the tax grids or currency combos are
    ''' filled; the grid fill skips a missing tax table, but the currency helpers index "TdeMSAT"
    ''' without checking that it exists.
    ''' </summary>
    Public pDGyCP As New DataSet
    ''' <summary>
    ''' pMON through pVPM receive, in order, the Moneda, Descripcion, Decimales,
    ''' PorcentajeVariacion, InicioVigencia, FinVigencia, ValorDeCompra, ValorDeVenta and
    ''' ValorPromedio columns of the first "TdeMSAT" row with Predeterminado = 1; with no such row
    ''' they keep these initial values or whatever an earlier call left.
    ''' </summary>
    Public pMON As String = ""
    Public pDES As String = ""
    Public pDEC As Decimal = 0.0
    Public pPVAR As Decimal = 0.0
    ''' <summary>
    ''' Declared with no type, so pIVIG and pFVIG are Object and take whatever value the vigencia
    ''' columns hold, not only strings.
    ''' </summary>
    Public pIVIG = vbNullString
    Public pFVIG = vbNullString
    Public pVDC As Decimal = 0.0
    Public pVDV As Decimal = 0.0
    Public pVPM As Decimal = 0.0
    Public CerrarPorEscape As Boolean = False
    Public AlmacenPoliticas As Integer = 0
    Public RemisionAutonumerica As Boolean = False
    Public RemisionPrefijo As String = ""

    'Definiciones de Modo del Cuadro de Lista de Compras
    Public Const CeroPesos As String = "$0.00"          'Valor de cero pesos
    Public Const CeroPesosSS As String = "0.00"          'Valor de cero pesos sin el signo de pesos
    Public Const CeroCantidad As String = "0.000"        'Valor de cero con 3 decimales
    ''' <summary>
    ''' Masks use .NET custom numeric format syntax, where 0 forces a digit and # shows one only
    ''' when needed: 1234.25 becomes "1,234.250" here and "1,234" with MascaraCantidadE.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"        'Mascara para cantidad
    Public Const MascaraCantidadE As String = "###,###,###,##0"        'Mascara para cantidad entera
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"        'Mascara para importe con signo de pesos
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"        'Mascara para importe sin signo de pesos
    ''' <summary>
    ''' The ## after .00 keeps at least two decimals and at most four, so 2.5 shows as "2.50" and
    ''' 2.123456 as "2.1235".
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"        'Mascara para importe sin signo de pesos y 4 decimales
    ''' <summary>
    ''' Same rule with up to six decimals: 2.123456 stays "2.123456" and 2.1 becomes "2.10".
    ''' </summary>
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"        'Mascara para importe sin signo de pesos y 6 decimales
    ''' <summary>
    ''' In these date and time patterns MM is the month and HH the 24-hour clock, as opposed to mm
    ''' for minutes and hh for the 12-hour clock.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"       'Mascara para capturar Fechas
    Public Const MascaraHoraHMS As String = "HH:mm:ss"          'Mascara para capturar Horas
    ''' <summary>
    ''' The dashes split 32 character placeholders into groups of 8-4-4-4-12.
    ''' </summary>
    Public Const MascaraUUID As String = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&" 'Mascara para dar formato al UUID

    'Definiciones de Modo de Operaciones
    Public Const EnEspera As Integer = 0
    ''' <summary>
    ''' Distinct codes 0 to 7, so a single Integer can hold a screen's current mode; EnEspera = 0
    ''' matches an Integer's default value.
    ''' </summary>
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const PagandoRegistro As Integer = 5
    Public Const ActualizandoRegistro As Integer = 6
    Public Const ConsultandoRegistro As Integer = 7

    'Indices del Grid de Impuestos Retenciones
    Public Const ir_ImpuestoSeleccionado As Integer = 0
    ''' <summary>
    ''' Column positions in the retention grid; ir_Columnas = 12 is the count of positions 0 to 11.
    ''' LlenarGridsDeImpuestos writes each cell through these constants, so reordering the grid
    ''' columns means changing these values.
    ''' </summary>
    Public Const ir_Impuesto As Integer = 1
    Public Const ir_Porcentaje As Integer = 2
    Public Const ir_ClaveImpuesto As Integer = 3
    Public Const ir_RangoOFijo As Integer = 4
    Public Const ir_ValorMinimo As Integer = 5
    Public Const ir_ValorMaximo As Integer = 6
    Public Const ir_Factor As Integer = 7
    Public Const ir_LocalOFederal As Integer = 8
    Public Const ir_ObjetoImp As Integer = 9
    Public Const ir_RegimenAplica As Integer = 10
    Public Const ir_ValorCalculado As Integer = 11
    Public Const ir_Columnas As Integer = 12

    'Indices del Grid de Impuestos Traslados
    Public Const it_ImpuestoSeleccionado As Integer = 0
    ''' <summary>
    ''' Matches the retention set value for value; the transfer-grid fill writes its selection
    ''' column with ir_ImpuestoSeleccionado, so it_ImpuestoSeleccionado and ir_ImpuestoSeleccionado
    ''' must stay equal.
    ''' </summary>
    Public Const it_Impuesto As Integer = 1
    Public Const it_Porcentaje As Integer = 2
    Public Const it_ClaveImpuesto As Integer = 3
    Public Const it_RangoOFijo As Integer = 4
    Public Const it_ValorMinimo As Integer = 5
    Public Const it_ValorMaximo As Integer = 6
    Public Const it_Factor As Integer = 7
    Public Const it_LocalOFederal As Integer = 8
    Public Const it_ObjetoImp As Integer = 9
    Public Const it_RegimenAplica As Integer = 10
    Public Const it_ValorCalculado As Integer = 11
    Public Const it_Columnas As Integer = 12

    'Indices de Información para el Grid de Impuestos Retenidos
    Public Const gir_IdCompraD As Integer = 0
    ''' <summary>
    ''' Positions 0 to 7 of the per-line retained-tax grid, with gir_Columnas = 8 as their count;
    ''' the git_ set below mirrors it for transferred taxes.
    ''' </summary>
    Public Const gir_Base As Integer = 1
    Public Const gir_Impuesto As Integer = 2
    Public Const gir_Factor As Integer = 3
    Public Const gir_ValorMaximo As Integer = 4
    Public Const gir_ValorCalculado As Integer = 5
    Public Const gir_ClaveImpuesto As Integer = 6
    Public Const gir_Porcentaje As Integer = 7
    Public Const gir_Columnas As Integer = 8

    'Indices de Información para el Grid de Impuestos Trasladados
    Public Const git_IdCompraD As Integer = 0
    Public Const git_Base As Integer = 1
    Public Const git_Impuesto As Integer = 2
    Public Const git_Factor As Integer = 3
    Public Const git_ValorMaximo As Integer = 4
    Public Const git_ValorCalculado As Integer = 5
    Public Const git_ClaveImpuesto As Integer = 6
    Public Const git_Porcentaje As Integer = 7
    Public Const git_Columnas As Integer = 8

    'Grid Pagos Consulta
    Public Const gpc_NumeroDePago As Integer = 0
    ''' <summary>
    ''' gpc_Columnas and gdp_Columnas are column counts, one past the last index.
    ''' </summary>
    Public Const gpc_FechaProgramada As Integer = 1
    Public Const gpc_ImporteProgramado As Integer = 2
    Public Const gpc_ImportePagado As Integer = 3
    Public Const gpc_ConsultarInformacion As Integer = 4
    Public Const gpc_Columnas As Integer = 5

    'Grid Pagos
    Public Const gdp_NumeroDePago As Integer = 0
    Public Const gdp_FechaProgramada As Integer = 1
    Public Const gdp_ImporteProgramado As Integer = 2
    Public Const gdp_FormaDePago As Integer = 3
    Public Const gdp_Banco As Integer = 4
    Public Const gdp_Operacion As Integer = 5
    Public Const gdp_ImportePagado As Integer = 6
    Public Const gdp_Observaciones As Integer = 7
    Public Const gdp_Columnas As Integer = 8

    'Indices para la matriz del importador de compras
    Public Const ac_ClaveProdServ As Integer = 0
    ''' <summary>
    ''' Unlike the grid sets, this set ends with a value equal to the last index (ac_Elementos =
    ''' ac_Secuencia = 10), so Dim a(ac_Elementos) gives 11 slots, one for each index.
    ''' </summary>
    Public Const ac_NoIdentificacion As Integer = 1
    Public Const ac_Cantidad As Integer = 2
    Public Const ac_ClaveUnidad As Integer = 3
    Public Const ac_Unidad As Integer = 4
    Public Const ac_Descripcion As Integer = 5
    Public Const ac_ValorUnitario As Integer = 6
    Public Const ac_Importe As Integer = 7
    Public Const ac_Descuento As Integer = 8
    Public Const ac_ObjetoImp As Integer = 9
    Public Const ac_Secuencia As Integer = 10
    Public Const ac_Elementos As Integer = 10

    'Indices para la matriz de impuestos en el Concepto
    Public Const ait_Base As Integer = 0
    ''' <summary>
    ''' The ait_ set (transferred) and air_ set (retained) share positions 0 to 5, and each
    ''' Elementos value is the last index, usable as an array upper bound.
    ''' </summary>
    Public Const ait_Impuesto As Integer = 1
    Public Const ait_TipoFactor As Integer = 2
    Public Const ait_TasaOCuota As Integer = 3
    Public Const ait_Importe As Integer = 4
    Public Const ait_Secuencia As Integer = 5
    Public Const ait_Elementos As Integer = 5

    'Indices para la matriz de impuestos en el Concepto
    Public Const air_Base As Integer = 0
    Public Const air_Impuesto As Integer = 1
    Public Const air_TipoFactor As Integer = 2
    Public Const air_TasaOCuota As Integer = 3
    Public Const air_Importe As Integer = 4
    Public Const air_Secuencia As Integer = 5
    Public Const air_Elementos As Integer = 5

    'Indices para la matriz para expotar compras a Excel
    Public Const xl_Secuencia As Integer = 1
    ''' <summary>
    ''' These positions start at 1 rather than 0, unlike every other set in this module, and
    ''' xl_Elementos equals the last position, 19.
    ''' </summary>
    Public Const xl_Cantidad As Integer = 2
    Public Const xl_Producto As Integer = 3
    Public Const xl_CodigoAlterno As Integer = 4
    Public Const xl_ClaveProdServ As Integer = 5
    Public Const xl_Descripcion As Integer = 6
    Public Const xl_Costo As Integer = 7
    Public Const xl_Marca As Integer = 8
    Public Const xl_Departamento As Integer = 9
    Public Const xl_Familia As Integer = 10
    Public Const xl_Presentacion As Integer = 11
    Public Const xl_Contenido As Integer = 12
    Public Const xl_UnidadMedida As Integer = 13
    Public Const xl_PrecioLista0 As Integer = 14
    Public Const xl_PrecioLista1 As Integer = 15
    Public Const xl_PrecioLista2 As Integer = 16
    Public Const xl_PrecioLista3 As Integer = 17
    Public Const xl_TasaIVA As Integer = 18
    Public Const xl_TasaIEPS As Integer = 19
    Public Const xl_Elementos As Integer = 19

    'Indices para la matriz para expotar las devoluciones de compras a Excel
    Public Const axl_IdCompraD As Integer = 0
    ''' <summary>
    ''' Positions 1 to 19 match the xl_ set value for value, with axl_IdCompraD added at 0.
    ''' </summary>
    Public Const axl_Secuencia As Integer = 1
    Public Const axl_Cantidad As Integer = 2
    Public Const axl_Producto As Integer = 3
    Public Const axl_CodigoAlterno As Integer = 4
    Public Const axl_ClaveProdServ As Integer = 5
    Public Const axl_Descripcion As Integer = 6
    Public Const axl_Costo As Integer = 7
    Public Const axl_Marca As Integer = 8
    Public Const axl_Departamento As Integer = 9
    Public Const axl_Familia As Integer = 10
    Public Const axl_Presentacion As Integer = 11
    Public Const axl_Contenido As Integer = 12
    Public Const axl_UnidadMedida As Integer = 13
    Public Const axl_PrecioLista0 As Integer = 14
    Public Const axl_PrecioLista1 As Integer = 15
    Public Const axl_PrecioLista2 As Integer = 16
    Public Const axl_PrecioLista3 As Integer = 17
    Public Const axl_TasaIVA As Integer = 18
    Public Const axl_TasaIEPS As Integer = 19
    Public Const axl_Elementos As Integer = 20

    ''' <summary>
    ''' Each object is created once and shared by every caller; the helpers in mdlProcesosGenerales
    ''' read supplier, purchase and product data through these instances.
    ''' </summary>
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
    Public oMantCompras As New clsALVIVIO.clsMantCompras
    Public oMantProveedores As New clsAVI7N.clsMantProveedores
    Public oMantGenerales As New clsALVIVIO.clsMantGenerales
    Public oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Public oMantProductos As New clsAVI7N.clsMantProductos
    Public oMantExistencias As New clsAVI7N.clsMantExistencias
    Public oMantCXP As New clsALVIVIO.clsMantCXP
    Public oMantLDP As New clsAVI7N.clsMantListasDePrecios
    Public oMantImpuestos As New clsAVI7N.clsMantImpuestos
    Public oMantAnaqueles As New clsAVI7N.clsMantAnaqueles
    Public oConsTDM As New clsAVI7N.clsMantTpoDeMoneda
    ''' <summary>
    ''' A second, separate instance of the same class as oMantLDP.
    ''' </summary>
    Public oMantListasDePrecios As New clsAVI7N.clsMantListasDePrecios
    Public oMantPedidos As New clsAVI7N.clsMantPedidos
End Module
