Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Module mdlDefinicionesGlobales
    ''' <summary>
    ''' Single module-level DataSet that every form in the namespace reads and fills, so its tables
    ''' persist for the life of the application.
    ''' </summary>
    Public pDGyCP As New DataSet

    ''' <summary>
    ''' Starts False; being module-level, whatever value a form sets stays until some code resets
    ''' it.
    ''' </summary>
    Public CerrarPorEscape As Boolean = False

    ''' <summary>
    ''' Stays Nothing until code ReDims it, so every caller must dimension it before reading or
    ''' writing an element.
    ''' </summary>
    Public cArrReceptor(,,) As Object = Nothing
    ''' <summary>
    ''' Like cArrReceptor, this three-dimensional array is Nothing until it is dimensioned with
    ''' ReDim.
    ''' </summary>
    Public cArrImpuestos(,,) As Object = Nothing

    Public pMON As String = ""
    Public pDES As String = ""
    ''' <summary>
    ''' The Decimal fields start at 0 until they are assigned.
    ''' </summary>
    Public pDEC As Decimal
    Public pPVAR As Decimal
    ''' <summary>
    ''' pIVIG and pFVIG have no As clause, so they are Object, start as Nothing and take whatever
    ''' type is assigned.
    ''' </summary>
    Public pIVIG
    Public pFVIG
    Public pVDC As Decimal
    Public pVDV As Decimal
    Public pVPM As Decimal

    ''' <summary>
    ''' Matches what MascaraMonedaCS yields for zero: Format(0, MascaraMonedaCS) gives "$0.00".
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"

    ''' <summary>
    ''' Always shows three decimals, so 1234.5 formats as "1,234.500".
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"

    ''' <summary>
    ''' CS masks put a literal $ in front, while the SS masks below use the same digits without it.
    ''' </summary>
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    ''' <summary>
    ''' The "0.00##" tail forces two decimals and allows two more, so 12.3 gives "$12.30" and
    ''' 12.3456 gives "$12.3456".
    ''' </summary>
    Public Const MascaraMonedaCS4D As String = "$###,###,###,##0.00##"
    ''' <summary>
    ''' Allows up to six decimals; digits beyond the sixth are rounded away.
    ''' </summary>
    Public Const MascaraMonedaCS6D As String = "$###,###,###,##0.00####"

    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"

    ''' <summary>
    ''' Year first, so strings in this format sort in date order; MascaraFechaDMA puts the day
    ''' first.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"

    ''' <summary>
    ''' HH is the 24-hour clock, so 3 PM shows as 15.
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    ''' <summary>
    ''' Same pattern as MascaraMonedaSS6D: two to six decimals and no currency sign.
    ''' </summary>
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"

    ''' <summary>
    ''' No decimal part, so 1234.6 formats as "1,235".
    ''' </summary>
    Public Const MascaraEnteros As String = "###,###,###,##0"

    '*-* Constantes para MODO DE OPERACIÓN.
    Public Const mdo_Automatico As Integer = 0
    ''' <summary>
    ''' Operating mode: 0 is automatic, 1 is manual.
    ''' </summary>
    Public Const mdo_Manual As Integer = 1

    '*-* Constantes para PROCESAR
    Public Const pro_Todos As Integer = 0
    ''' <summary>
    ''' Processing scope values 0 to 2.
    ''' </summary>
    Public Const pro_Registro As Integer = 1
    Public Const pro_RegistroEspecifico As Integer = 2

    ''' <summary>
    ''' Form state values; 5 and 6 are not assigned, and ConsultandoRegistro is 7.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const ConsultandoRegistro As Integer = 7

    ''' <summary>
    ''' Positions 0 to 5; ir_Elementos equals ir_Porcentaje, so it is the last index, and used as a
    ''' ReDim upper bound it gives six slots.
    ''' </summary>
    Public Const ir_Impuesto As Integer = 0
    Public Const ir_Tasa As Integer = 1
    Public Const ir_importe As Integer = 2
    Public Const ir_importeMN As Integer = 3
    Public Const ir_ClaveImpuesto As Integer = 4
    Public Const ir_Porcentaje As Integer = 5
    Public Const ir_Elementos As Integer = 5
    'final apartado columnas

    Public Const irt_CoV As Integer = 500
    Public Const irt_Ele As Integer = 5
    Public Const irt_itm As Integer = -1
    ''' <summary>
    ''' Same layout as the ir_ constants, with it_Elementos also being the last index, 5, rather
    ''' than a count.
    ''' </summary>
    Public Const it_Impuesto As Integer = 0
    Public Const it_Tasa As Integer = 1
    Public Const it_importe As Integer = 2
    Public Const it_importeMN As Integer = 3
    Public Const it_ClaveImpuesto As Integer = 4
    Public Const it_Porcentaje As Integer = 5
    Public Const it_Elementos As Integer = 5
    '*-* Constantes para CAPTURAR
    ' --------------------------------------------
    '*-*
    Public Const cap_Producto As Integer = 0
    Public Const cap_Descripcion As Integer = 1
    Public Const cap_Cantidad As Integer = 2
    Public Const cap_PrecioPorUnidad As Integer = 3
    Public Const cap_Serie As Integer = 4
    Public Const cap_ProductoXModificacion As Integer = 5
    Public Const cap_PrecioLibre As Integer = 6
    '*-* 
    ' -------------------------------------------- 

    '*-* Constantes para ARREGLOS
    ' --------------------------------------------
    '*-*
    Public Const arr_ValorSignificativo As Integer = 0
    Public Const arr_ListaDePrecios As Integer = 1
    Public Const arr_Descripcion As Integer = 2
    Public Const arr_PrecioPorUnidad As Integer = 3
    Public Const arr_PrecioPorUnidadMN As Integer = 4
    Public Const arr_Descuento As Integer = 5
    Public Const arr_ImporteDescontado As Integer = 6
    Public Const arr_ImporteDescontadoMN As Integer = 7
    Public Const arr_PrecioFinal As Integer = 8
    Public Const arr_PrecioFinalMN As Integer = 9
    Public Const arr_ImpRetPU As Integer = 10
    Public Const arr_ImpRetPUMN As Integer = 11
    Public Const arr_ImpTraPU As Integer = 12
    Public Const arr_ImpTraPUMN As Integer = 13
    Public Const arr_PrecioGlobal As Integer = 14
    Public Const arr_PrecioGlobalMN As Integer = 15
    Public Const arr_ImpRetGlobal As Integer = 16
    Public Const arr_ImpRetGlobalMN As Integer = 17
    Public Const arr_ImpTraGlobal As Integer = 18
    Public Const arr_ImpTraGlobalMN As Integer = 19
    ''' <summary>
    ''' These two slots hold tax detail whose inner positions are given by the air_ and ait_
    ''' constants below.
    ''' </summary>
    Public Const arr_DetImpRet As Integer = 20
    Public Const arr_DetImpTra As Integer = 21
    Public Const arr_ValorEnPuntos As Integer = 22
    Public Const arr_IdCompraE As Integer = 23
    Public Const arr_IdCompraD As Integer = 24
    Public Const arr_Elementos As Integer = 25
    '*-* 
    ' -------------------------------------------- 

    '*-* Constantes para Impuestos de arr_DetImpRet y Arr_DetImpTra
    '*-* 
    ' -------------------------------------------- 
    Public Const air_Producto As Integer = 0
    Public Const air_Lista As Integer = 1
    Public Const air_Secuencia As Integer = 2
    Public Const air_TipoDeImpuesto As Integer = 3
    Public Const air_Impuesto As Integer = 4
    Public Const air_Tasa As Integer = 5
    Public Const air_Importe As Integer = 6
    Public Const air_Elementos As Integer = 7
    Public Const ait_Producto As Integer = 0
    Public Const ait_Lista As Integer = 1
    Public Const ait_Secuencia As Integer = 2
    Public Const ait_TipoDeImpuesto As Integer = 3
    Public Const ait_Impuesto As Integer = 4
    Public Const ait_Tasa As Integer = 5
    Public Const ait_Importe As Integer = 6
    Public Const ait_Elementos As Integer = 7
    '*-*
    ' -------------------------------------------- 

    '*-* Constantes para ultimo ID de documentos
    Public Const uv_Reimpresion As Boolean = True
    Public Const uv_Membrete As Integer = 1
    Public Const uv_Leyenda As Integer = 1
    '*-*
    '-----------------------------------

    '*-* Constantes para ELRETIX
    ' --------------------------------------------
    '*-*
    Public Const gpe_IdPedidoE As Integer = 0
    Public Const gpe_Proveedor As Integer = 1
    Public Const gpe_ProveedorNombre As Integer = 2
    Public Const gpe_Almacen As Integer = 3
    Public Const gpe_AlmacenNombre As Integer = 4
    Public Const gpe_FechaPedido As Integer = 5
    Public Const gpe_HoraPedido As Integer = 6
    Public Const gpe_Moneda As Integer = 7
    Public Const gpe_TipoCambio As Integer = 8
    Public Const gpe_Cliente As Integer = 9
    Public Const gpe_ClienteNombre As Integer = 10
    Public Const gpe_Cantidad As Integer = 11
    Public Const gpe_ImportePedido As Integer = 12
    Public Const gpe_ImportePedidoMN As Integer = 13
    Public Const gpe_Estatus As Integer = 14
    Public Const gpe_Cancelado As Integer = 15
    Public Const gpe_ProductoSP As Integer = 16
    Public Const gpe_IdVentaE As Integer = 17
    Public Const gpe_Columnas As Integer = 18

    ''' <summary>
    ''' Line columns 0 to 19, ending with the Modificar and Borrar positions; gpd_Columnas, 20, is
    ''' the count.
    ''' </summary>
    Public Const gpd_IdPedidoD As Integer = 0
    Public Const gpd_Almacen As Integer = 1
    Public Const gpd_AlmacenNombre As Integer = 2
    Public Const gpd_ClaveProdServ As Integer = 3
    Public Const gpd_Producto As Integer = 4
    Public Const gpd_Descripcion As Integer = 5
    Public Const gpd_ClaveUnidad As Integer = 6
    Public Const gpd_Moneda As Integer = 7
    Public Const gpd_TDC As Integer = 8
    Public Const gpd_Cantidad As Integer = 9
    Public Const gpd_PrecioUnitario As Integer = 10
    Public Const gpd_PrecioUnitarioMN As Integer = 11
    Public Const gpd_ImportePedido As Integer = 12
    Public Const gpd_ImportePedidoMN As Integer = 13
    Public Const gpd_Estatus As Integer = 14
    Public Const gpd_ProductoSobrePedido As Integer = 15
    Public Const gpd_IdVentaE As Integer = 16
    Public Const gpd_IdVentaD As Integer = 17
    Public Const gpd_Modificar As Integer = 18
    Public Const gpd_Borrar As Integer = 19
    Public Const gpd_Columnas As Integer = 20

    ''' <summary>
    ''' Positions 0 to 5, with gdm_Borrar last; gdm_Elementos, 6, is the count.
    ''' </summary>
    Public Const gdm_Moneda As Integer = 0
    Public Const gdm_NombreDeMoneda As Integer = 1
    Public Const gdm_Importe As Integer = 2
    Public Const gdm_TipoDeCambio As Integer = 3
    Public Const gdm_ValorMXN As Integer = 4
    Public Const gdm_Borrar As Integer = 5
    Public Const gdm_Elementos As Integer = 6

    ''' <summary>
    ''' Columns 0 to 6; gndc_Columnas, 7, is the count.
    ''' </summary>
    Public Const gndc_Id As Integer = 0
    Public Const gndc_NotaDeCredito As Integer = 1
    Public Const gndc_Fecha As Integer = 2
    Public Const gndc_Cliente As Integer = 3
    Public Const gndc_Valor As Integer = 4
    Public Const gndc_UUID As Integer = 5
    Public Const gndc_Borrar As Integer = 6
    Public Const gndc_Columnas As Integer = 7

    ''' <summary>
    ''' Columns 0 to 15, with gd_Borrar last; gd_Columnas, 16, is the count.
    ''' </summary>
    Public Const gd_FechaPago As Integer = 0
    Public Const gd_FormaPagoP As Integer = 1
    Public Const gd_MonedaP As Integer = 2
    Public Const gd_TipoCambioP As Integer = 3
    Public Const gd_Monto As Integer = 4
    Public Const gd_NumOperacion As Integer = 5
    Public Const gd_RFCEmisorCtaOrd As Integer = 6
    Public Const gd_NomBancoOrdExt As Integer = 7
    Public Const gd_CtaOrdenante As Integer = 8
    Public Const gd_RFCEmisorCtaBen As Integer = 9
    Public Const gd_CtaBeneficiario As Integer = 10
    Public Const gd_TipoCadPago As Integer = 11
    Public Const gd_CertPago As Integer = 12
    Public Const gd_CadPago As Integer = 13
    Public Const gd_SelloPago As Integer = 14
    Public Const gd_Borrar As Integer = 15
    Public Const gd_Columnas As Integer = 16

    ''' <summary>
    ''' Columns 0 to 2; gp_Columnas, 3, is the count.
    ''' </summary>
    Public Const gp_Pago As Integer = 0
    Public Const gp_Fecha As Integer = 1
    Public Const gp_Valor As Integer = 2
    Public Const gp_Columnas As Integer = 3
    '*-*
    ' -------------------------------------------- 

    '*-* Constantes para HISTORIAL DE PEDIDOS
    ' --------------------------------------------
    '*-*
    Public Const ap_Producto As Integer = 0
    Public Const ap_Descripcion As Integer = 1
    Public Const ap_Cantidad As Integer = 2
    Public Const ap_Elementos As Integer = 2
    '*-*
    ' --------------------------------------------

    '*-* Constantes para SOBRE PEDIDOS *-*
    ' --------------------------------------------
    '*-*
    Public Const sp_IdVentaE As Integer = 0
    Public Const sp_IdVentaD As Integer = 1
    Public Const sp_Secuencia As Integer = 2
    Public Const sp_Producto As Integer = 3
    Public Const sp_Descripcion As Integer = 4
    Public Const sp_Cantidad As Integer = 5
    Public Const sp_Costo As Integer = 6
    Public Const sp_CostoMN As Integer = 7
    Public Const sp_Elementos As Integer = 7
    '*-*
    ' --------------------------------------------

    '*-* CLASES GLOBALES *-*
    ' --------------------------------------------
    '*-*
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
    Public oPGTimbres As New clsProcGenerales.clsTimbres

    Public oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Public oConsTiposDeMoneda As New clsAVI7N.clsMantTpoDeMoneda
    Public oMantBancos As New clsALVIVIO.clsMantBancos
    Public oMantProveedores As New clsAVI7N.clsMantProveedores
    Public oMantClientes As New clsAVI7N.clsMantClientes
    Public oConsSubClientes As New clsALVIVIO.clsMantSubClientes
    Public oMantProductos As New clsAVI7N.clsMantProductos
    Public oMantPOS As New clsALVIVIO.clsMantProductosYServicios
    Public oMantLdP As New clsAVI7N.clsMantListasDePrecios
    Public oMantCotizaciones As New clsAVI7N.clsMantCotizaciones
    Public oMantPedidos As New clsAVI7N.clsMantPedidos
    Public oMantVendedor As New clsAVI7N.clsMantVendedores
    Public oMantNumDeSerie As New clsAVI7N.clsMantNumDeSerie
    Public oMantOpCaja As New clsAVI7N.clsMantOpCaja
    Public oMantNDC As New clsAVI7N.clsMantNotasDeCredito
    Public oMantPDT As New clsAVI7N.clsMantPerDeTiempo
    Public oMantPagos As New clsALVIVIO.clsMantPagos
    Public oMantCXC As New clsALVIVIO.clsMantCXC
    Public oMantCajas As New clsAVI7N.clsMantCajas
    Public oMantImpuestos As New clsAVI7N.clsMantImpuestos
    Public oMantFormasDePago As New clsAVI7N.clsMantFormasDePago
    Public oMantMetodosDePago As New clsAVI7N.clsMantMetodosDePago
    Public oMantImpresoras As New clsAVI7N.clsMantImpresoras
    Public oMantKardex As New clsAVI7N.clsMantKardex

    ''' <summary>
    ''' Shared instance of the order report class, created the same way as the objects above.
    ''' </summary>
    Public oImpPedido As New aviRptPedidos.clsRptPedidos

    Public oConsSAT As New clsGARLERA7N.clsConsCatSAT
    '*-*
    ' --------------------------------------------
End Module
