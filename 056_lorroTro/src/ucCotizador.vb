<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base-class Dispose run even when disposing the container
        ' throws, so the control's own handle and child controls are still released.
        Try
            ' disposing is False when reached from the finalizer, and managed objects must not be
            ' touched then, so the container is disposed only on an explicit Dispose call; the
            ' Nothing check covers a control whose container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes every component that was added to it, so
                ' non-visual pieces registered there are released together with the control.
                components.Dispose()
            End If
        Finally
            ' Runs last, after the container, so the base UserControl tears down its child
            ' controls and window handle once the components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chbSeleccionarPrecio As CheckBox

    ''' <summary>
    ''' RaiseEvent on an event with no attached handler does nothing, so the control works without a
    ''' host listening; host code must attach a handler to receive these notifications.
    ''' </summary>
    Public Event tbTotalChange()
    Public Event TamañoMediano()
    ''' <summary>
    ''' Until assigned, Integer and Decimal fields hold 0, Boolean fields hold False, and String and
    ''' Object fields hold Nothing, so code that reads them before they are loaded gets these
    ''' defaults, not an error.
    ''' </summary>
    Private pIdCotizacionE As Integer
    Private pEtiquetaXP As Boolean
    Private pSeleccionarP As Boolean
    Private pTecladoEnPantalla As Boolean
    Private EnviarMensajeRF As Integer
    ''' <summary>
    ''' Nothing until a DataSet is assigned; reading its Tables before that throws a
    ''' NullReferenceException.
    ''' </summary>
    Private dsInformacion As DataSet
    Private ClienteCargado As Boolean
    Private VendedorCargado As Boolean
    ''' <summary>
    ''' The Dispose override above does not close these streams, so the code that opens one must
    ''' close it, or the underlying file stays open until the object is collected.
    ''' </summary>
    Private objStreamWriter As IO.StreamWriter
    Private objStreamReader As IO.StreamReader
    Private usoCFDIxCliente As String
    Private FacturarModoPrueba As Integer
    Private Addenda As String

    Private PMActivo As Boolean
    Private PMDescripcion As String
    Private PMRenglon As Integer

    ''' <summary>
    ''' The lists the reprocess (btnReprocesarClick) fills and reads: each line's former price list.
    ''' </summary>
    Private ListaOriginal As New List(Of Integer)
    Private ListaUtilizada As New List(Of Integer)
    ''' <summary>
    ''' Arrays declared without bounds are Nothing and need ReDim before any element is used; ReDim
    ''' without Preserve discards the current contents, and ReDim Preserve can resize only the last
    ''' dimension.
    ''' </summary>
    Private ArrGridCaja(,) As Object
    ''' <summary>
    ''' Typed as Object, so members used on it are resolved at run time and a wrong value fails only
    ''' when the code runs.
    ''' </summary>
    Private pMonedaCotizacion As Object

    Private pTdCSel As Decimal

    ''' <summary>
    ''' Dim at class level is Private, like the fields above; these are instance state shared by
    ''' every method of this control, so a value left by one call stays visible to the next until it
    ''' is overwritten.
    ''' </summary>
    Dim cNumeroDeRenglon As Integer
    Dim cNumeroDeRegistro As Integer
    Dim cIdDetalle As Integer
    Dim cProducto As String
    Dim cClaveProdServ As String
    Dim cDescripcion As String
    Dim cCantidad As Decimal
    Dim cUnidad As String
    Dim cClaveUnidad As String
    Dim cPrecioPorUnidad As Decimal
    Dim cPrecioPorUnidadMN As Decimal
    Dim cPorcentajeDescuento As Decimal
    Dim cDescuento As Decimal
    Dim cDescuentoMN As Decimal
    Dim cPrecioFinal As Decimal
    Dim cPrecioFinalMN As Decimal
    Dim cImpRetenidos As Decimal
    Dim cImpRetenidosMN As Decimal
    Dim cImpTrasladados As Decimal
    Dim cImpTrasladadosMN As Decimal
    Dim cPrecioGlobal As Decimal
    Dim cPrecioGlobalMN As Decimal
    Dim cImpRetGlobal As Decimal
    Dim cImpRetGlobalMN As Decimal
    Dim cImpTraGlobal As Decimal
    Dim cImpTraGlobalMN As Decimal
    Dim cDetImpRetMN(,,) As Object
    Dim cDetImpTraMN(,,) As Object
    Dim cNumeroDeSerie As String
    Dim cValorSignificativo As Integer
    Dim cListaDePrecios As Integer
    Dim cValorEnPuntos As Decimal
    Dim cIdCompraE As Object
    Dim cIdCompraD As Object
    ''' <summary>
    ''' cPermitirFracciones (Decimal) and cPermiteFracciones (Boolean) are separate fields, so
    ''' assigning one leaves the other unchanged.
    ''' </summary>
    Dim cPermitirFracciones As Decimal
    Dim cMoneda As String
    Dim cTipoCambio As Decimal
    Dim cPorcentajeDeDescuento As Decimal
    Dim cPermiteFracciones As Boolean
    Dim cPermiteCambiarCantidad As Boolean
    Dim cPermiteCambiarImporte As Boolean
    Dim cPermiteCambiarDescripcion As Boolean
    Dim cProductoSobrePedido As Boolean
    Dim cKitArmado As Integer
    Dim cRequiereSP As Integer
    Dim cCantidadSP As Integer

    Dim Programa As String = "C"
    Dim ModoDeOperacion As Integer
    Dim ArrPrecios(,) As Object
    ''' <summary>
    ''' String arrays; elements not yet assigned hold Nothing, so string operations on them must
    ''' allow for that.
    ''' </summary>
    Dim ArrImpRet(,) As String
    Dim ArrImpTra(,) As String
    Dim ArrSubPro(,) As Object
    ''' <summary>
    ''' A one-dimensional array that is Nothing until sized; UBound or a For Each over it before
    ''' ReDim throws.
    ''' </summary>
    Dim ArrSubCliente() As Integer
    Dim LimiteDeCredito As Decimal
    Dim Disponible As Decimal
    Dim ModificacionAutorizada As Boolean
    Dim UltimoProducto As Object
    Dim ElementoCombo As Integer
    Dim ImprimirTicket As Integer
    Dim NotaMatriz As Integer
    Dim ImpresionPPLB As Boolean
    Dim MostrarCodigoDeProducto As Boolean
    Dim PersonaFoM As String
    ''' <summary>
    ''' Object-typed like ClaveRegimenFiscal, so it can hold a database null as well as a value, and
    ''' each reader must check which one it got before converting.
    ''' </summary>
    Dim RFCCliente As Object
    Dim ClaveRegimenFiscal As Object
    Dim RegimenFiscal As String
    Dim RegistraDirecto As Boolean

    Dim uv_IdCotizacion As Integer
    Dim uv_Almacen As Integer
    Dim uv_Operacion As Long
    Dim uv_MDPrecios As Boolean
    Dim uv_MCProducto As Boolean
    Dim uv_IPSugerido As Boolean


    ''' <summary>
    ''' A Date field starts at the type's minimum value, not at the current day, until it is
    ''' assigned.
    ''' </summary>
    Dim pFechaDeOperacion As Date
    Dim pAlmacen As Integer
    Dim pAlmacenNombre As String
    Dim pCotizador As Integer
    Dim pServidor As String
    Dim pBaseDeDatos As String
    Dim pMonedaNacional As String
    Dim pNombreDeUsuario As String
    Dim pManejaSistemaDePuntos As Boolean
    Dim pUsuario As String
    Dim pPassword As String
    Dim pWSLocal As Boolean
    Dim pPrefijo As String
    Dim pRutaDeReportes As String
    Dim pVigenciaDeCotizacionesEnDias As Integer
    Dim pClienteGenerico As Integer
    Dim pImpresoraT1 As String
    Dim pTipoDeImpresoraTT As String
    ''' <summary>
    ''' Three independent flags; nothing in their types keeps only one of them True at a time.
    ''' </summary>
    Dim pITT48 As Boolean
    Dim pITT58 As Boolean
    Dim pITT80 As Boolean
    Dim pImpresoraT2 As String
    Dim pTipoDeImpresoraMT As String
    Dim pIEIMT As Boolean
    Dim pIMT48 As Boolean
    Dim pIMT58 As Boolean
    Dim pIMT80 As Boolean
    Dim pImpresoraD As String
    Dim pTipoDeImpresoraD As String
    Dim pUsarBascula As Boolean
    ''' <summary>
    ''' These port settings are Object-typed, so conversion to the SerialPort properties they feed
    ''' is checked only at run time, and a wrong value fails when it is applied, not when it is
    ''' stored.
    ''' </summary>
    Dim pPuerto As Object
    Dim pBaudRate As Integer
    Dim pDatos As Object
    Dim pParidad As Object
    Dim pHandshake As Object
End Class
