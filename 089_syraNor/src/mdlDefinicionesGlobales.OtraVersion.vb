''' <summary>
''' Holds the program-wide display masks, one shared instance of each maintenance class, the
''' edit-mode codes and the column indexes used by the tax, payment and invoice grids. Other code
''' formats values with these masks, calls the shared instances, and addresses grid cells through
''' these constants, so each grid's column order must match them. The instances are created when the
''' module is first used and live for the rest of the run.
''' </summary>
Module mdlDefinicionesGlobales

  ' *************************************************
  ' * DEFINICIONES GENERALES PARA EL FORMATO        *
  ' *  DE LOS DIFERENTES TIPOS DE CALORES QUE EL   *
  ' *      -- PROGRAMA -- UTILZARÁ DE MODO GENERAL  *
  ' *************************************************
  'Definiciones:
  Public Const CeroPesos As String = "$0.00"
  ''' <summary>
  ''' Zero amount without the currency sign, and zero quantity with three decimals, matching the
  ''' masks below.
  ''' </summary>
  Public Const CeroPesosSS As String = "0.00"
  Public Const CeroCantidad As String = "0.000"
  ''' <summary>
  ''' In these numeric masks 0 always prints a digit and # only when significant, so 1234.4 prints
  ''' as 1,234.400 here and as 1,234 with MascaraCantidadE; a leading $ prints as a literal.
  ''' </summary>
  Public Const MascaraCantidad As String = "###,###,###,##0.000"
  Public Const MascaraCantidadE As String = "###,###,###,##0"
  Public Const MascaraMoneda As String = "$###,###,###,##0.00"
  Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
  ''' <summary>
  ''' Prints at least two and at most six decimals: 2.5 gives 2.50 and 2.1234567 gives 2.123457.
  ''' </summary>
  Public Const MascaraMoneda6D As String = "###,###,###,##0.00####"
  ''' <summary>
  ''' Dates run year-month-day and times use the 24-hour clock, so 3 PM prints as 15:00:00.
  ''' </summary>
  Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
  Public Const MascaraHoraHMS As String = "HH:mm:ss"
  ''' <summary>
  ''' Read as a MaskedTextBox mask, &gt; uppercases what follows and each &amp; requires one
  ''' character, giving the 8-4-4-4-12 grouping of a UUID.
  ''' </summary>
  Public Const MascaraUUID As String = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"

  'Definiciones Globales
  Public oProcGenerales As New clsProcGenerales.clsProcGenerales ' -- PROGRAMACIÓN Y FUNCIONES PROPIAS SEGÚN LO REQUERIDO - - - -
  ''' <summary>
  ''' oMantLDP and oMantListasDePrecios are two separate instances of the same class.
  ''' </summary>
  Public oMantProveedores As New clsAVI7N.clsMantProveedores
  Public oMantPedidos As New clsAVI7N.clsMantPedidos
  Public oMantGenerales As New clsAVI7N.clsMantGenerales
  Public oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
  Public oMantProductos As New clsAVI7N.clsMantProductos
  Public oMantExistencias As New clsAVI7N.clsMantExistencias
  Public oMantCXP As New clsAVI7N.clsMantCXP
  Public oMantLDP As New clsAVI7N.clsMantListasDePrecios
  Public oMantImpuestos As New clsAVI7N.clsMantImpuestos
  Public oMantAnaqueles As New clsAVI7N.clsMantAnaqueles
  Public oConsTDM As New clsAVI7N.clsMantTpoDeMoneda
  Public oMantListasDePrecios As New clsAVI7N.clsMantListasDePrecios

  'Globales para programación
  Public Const EnEspera = 0
  ''' <summary>
  ''' Each edit mode has a distinct value, so one variable can hold the current mode.
  ''' </summary>
  Public Const BuscandoRegistro = 1
  Public Const AgregandoRegistro = 2
  Public Const ModificandoRegistro = 3
  Public Const BorrandoRegistro = 4
  Public Const PagandoRegistro = 5
  Public Const ActualizandoRegistro = 6
  Public Const ConsultandoRegistro = 7

  'ir_
  'frmPedido
  Public Const ir_ImpuestoSeleccionado As Integer = 0
  ''' <summary>
  ''' Column indexes of the retention-tax grid filled by LlenarGridsDeImpuestos; column 0 holds a
  ''' Boolean selection flag and column 11 starts at 0.
  ''' </summary>
  Public Const ir_ClaveImpuesto As Integer = 1
  Public Const ir_Porcentaje As Integer = 2
  Public Const ir_Descripcion As Integer = 3
  Public Const ir_RangoOFijo As Integer = 4
  Public Const ir_ValorMinimo As Integer = 5
  Public Const ir_ValorMaximo As Integer = 6
  Public Const ir_Factor As Integer = 7
  Public Const ir_LocalOFederal As Integer = 8
  Public Const ir_ObjetoImp As Integer = 9
  Public Const ir_RegimenAplica As Integer = 10
  Public Const ir_ValorCalculado As Integer = 11
  ''' <summary>
  ''' This is a count, not an index: the columns run from 0 to 11.
  ''' </summary>
  Public Const ir_Columnas As Integer = 12
  '
  Public Const it_ImpuestoSeleccionado As Integer = 0
  ''' <summary>
  ''' Same values as the ir_ set; LlenarGridsDeImpuestos sizes rows for both grids with it_Columnas,
  ''' so the two sets must stay in step.
  ''' </summary>
  Public Const it_ClaveImpuesto As Integer = 1
  Public Const it_Porcentaje As Integer = 2
  Public Const it_Descripcion As Integer = 3
  Public Const it_RangoOFijo As Integer = 4
  Public Const it_ValorMinimo As Integer = 5
  Public Const it_ValorMaximo As Integer = 6
  Public Const it_Factor As Integer = 7
  Public Const it_LocalOFederal As Integer = 8
  Public Const it_ObjetoImp As Integer = 9
  Public Const it_RegimenAplica As Integer = 10
  Public Const it_ValorCalculado As Integer = 11
  Public Const it_Columnas As Integer = 12
  'gir_   -----> Grid IR para la Factura del Pedido
  Public Const gir_IdPedidoD As Integer = 0  ' --- Este campo siempre debe de ir <<< 0 >>>
  Public Const gir_Base As Integer = 1
  Public Const gir_ClaveImpuesto As Integer = 2
  Public Const gir_Factor As Integer = 3
  Public Const gir_ValorMaximo As Integer = 4
  Public Const gir_ValorCalculado As Integer = 5
  Public Const gir_Descripcion As Integer = 6
  Public Const gir_Porcentaje As Integer = 7
  Public Const gir_Columnas As Integer = 8
  'git_   -----> Grid IT para la Factura del Pedido
  Public Const git_IdPedidoD As Integer = 0  ' --- Este campo siempre debe de ir <<< 0 >>>
  Public Const git_Base As Integer = 1
  Public Const git_ClaveImpuesto As Integer = 2
  Public Const git_Factor As Integer = 3
  Public Const git_ValorMaximo As Integer = 4
  Public Const git_ValorCalculado As Integer = 5
  Public Const git_Descripcion As Integer = 6
  Public Const git_Porcentaje As Integer = 7
  Public Const git_Columnas As Integer = 8
  'gdp_   -----> Grid Datos de Pagos
  Public Const gdp_NumeroDePago As Integer = 0
  ''' <summary>
  ''' Payments grid, one row per scheduled payment; gdp_Columnas is the count.
  ''' </summary>
  Public Const gdp_FechaProgramada As Integer = 1
  Public Const gdp_ImporteProgramado As Integer = 2
  Public Const gdp_FormaDePago As Integer = 3
  Public Const gdp_Banco As Integer = 4
  Public Const gdp_Operacion As Integer = 5
  Public Const gdp_ImportePagado As Integer = 6
  Public Const gdp_Observaciones As Integer = 7
  Public Const gdp_Columnas As Integer = 8
  '
  'Grid Conceptos
  Public Const ac_ClaveProdServ As Integer = 0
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
  ''' <summary>
  ''' Unlike the _Columnas counts, ac_Elementos equals the last index, so Dim a(ac_Elementos) yields
  ''' 11 slots, 0 to 10.
  ''' </summary>
  Public Const ac_Elementos As Integer = 10
  '
  Public Const ait_Base As Integer = 0
  Public Const ait_Impuesto As Integer = 1
  Public Const ait_TipoFactor As Integer = 2
  Public Const ait_TasaOCuota As Integer = 3
  Public Const ait_Importe As Integer = 4
  Public Const ait_Secuencia As Integer = 5
  ''' <summary>
  ''' ait_Elementos is likewise the last index, giving 6 slots.
  ''' </summary>
  Public Const ait_Elementos As Integer = 5
  '
  Public Const air_Base As Integer = 0
  Public Const air_Impuesto As Integer = 1
  Public Const air_TipoFactor As Integer = 2
  Public Const air_TasaOCuota As Integer = 3
  Public Const air_Importe As Integer = 4
  Public Const air_Secuencia As Integer = 5
  ''' <summary>
  ''' air_Elementos is likewise the last index.
  ''' </summary>
  Public Const air_Elementos As Integer = 5

End Module
