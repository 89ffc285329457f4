Imports System.Runtime.InteropServices.Marshal
Imports System.Net.WebRequestMethods
Imports System.Text


''' <summary>
''' Holds three private registry value names under one private key path, plus a public message
''' routine that returns at once without reading its arguments.
''' </summary>
Module mdlAVI7N
    ' Declaración de la clave de registro
    Private KeyPath As String = "Software\BELTAVEL"

    ' Declaración de los valores que se van a almacenar
    Private ValorNDA As String = "NDA"
    Private ValorNDC As String = "NDC"
    Private ValorPPT As String = "PPT"
    Public Sub MuestraMensaje(Mensaje As String, MensajeInformativo As Boolean, NumeroDeMensaje As Integer)
        Return
    End Sub

End Module


''' <summary>
''' Each New field below builds its object once, the first time the module is touched, and every
''' form then shares that same instance for the life of the process.
''' </summary>
Module mdlDefinicionesGlobales
    Public dsDGyCP As New DataSet
    Public oMantProductos As New clsAVI7N.clsMantProductos
    Public oMantTiposDeMoneda As New clsAVI7N.clsMantTpoDeMoneda
    Public oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Public oMantGenerales As New clsALVIVIO.clsMantGenerales
    Public oMantHCGDC As New clsAVI7N.clsMantConfGDC
    Public oProcGrales As New clsProcGenerales.clsProcGenerales
    Public oMantCXP As New clsALVIVIO.clsMantCXP
    Public oMantCXC As New clsALVIVIO.clsMantCXC

    Public Const nIsPV = 1234567890123.0#

    ''' <summary>
    ''' Same value as the upper bound of both dimensions of t_fpc.
    ''' </summary>
    Public Const lmET = 150 'Longitud Máxima de Elementos de Estructuras de Datos

    Public Const T_ejeX = 50
    Public Const T_ejeY = 50

    Public Structure RegMatriz
        Dim rm_Descripcion As String
    End Structure

    'variables tablas dinámicas
    Public Registro1 As RegMatriz 'REGISTRO PARA LA MATRIZ 

    ''' <summary>
    ''' VB array bounds are inclusive, so this is 151 by 151 strings with indices 0 through 150.
    ''' </summary>
    Public t_fpc(150, 150) As String
    'FIN: variables para tablas dinámicas


    Public w1
    ''' <summary>
    ''' Fields declared with no As clause, here and below, are typed Object, so any value can be
    ''' stored in them and nothing is checked at compile time.
    ''' </summary>
    Public x1
    Public y1
    Public z1
    Public NoIdFD
    Public NoIdFS
    Public NoIdFD_e
    Public NoIdFS_e

    Public cEaPD
    Public cEaSD

    Public uDI

    '*******************************************
    Public c_pi As Integer
    Public pi_pkt As Integer
    Public pf_pkt As Integer
    Public ln_pkt As Integer '1 bien, 0 mal
    Public FRdS, CDdVS As Object

    Public FRdS_e
    Public CDdVS_e

    Public CierreDesdeConsola As Boolean
    Public frmIntro As New FrmSplash

    Public FechaDeParidad As DateTime

    'INICIO: Formatos de datos para visualizar en forma estándar.
    Public Const CeroPesos As String = "$0.00"

    ''' <summary>
    ''' Always shows three decimals, so 1234.5 becomes "1,234.500" and 0 becomes "0.000".
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"

    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    ''' <summary>
    ''' The two ## places are optional, so 12.5 shows as "$12.50" and 12.34567 is rounded to
    ''' "$12.3457".
    ''' </summary>
    Public Const MascaraMonedaCS4D As String = "$###,###,###,##0.00##"
    ''' <summary>
    ''' Allows up to six decimals, so 0.1234567 shows as "$0.123457" while 3 still shows as "$3.00".
    ''' </summary>
    Public Const MascaraMonedaCS6D As String = "$###,###,###,##0.00####"

    ''' <summary>
    ''' Same grouping as MascaraMonedaCS but with no currency sign, for cells where the sign is
    ''' shown elsewhere or must not be shown.
    ''' </summary>
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"

    ''' <summary>
    ''' Year first, so text in this format sorts in the same order as the dates themselves.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"

    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    ''' <summary>
    ''' Matches MascaraMonedaCS6D without the dollar sign: two fixed decimals and up to four more.
    ''' </summary>
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"

    ''' <summary>
    ''' Rounds to a whole number, so 1234.5 shows as "1,235" because .NET custom formats round
    ''' halves away from zero.
    ''' </summary>
    Public Const MascaraEnteros As String = "###,###,###,##0"


    'Para buscar los almacenes en el procedimiento "ConsultarAlmacenes"
    Public rsConsAlmacenes As OleDb.OleDbDataReader
    ''' <summary>
    ''' Editing-state codes are distinct integers 0 through 8, with EnEspera (0) as the idle state;
    ''' a new state needs a value not already used here.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const CapturandoCodigoDelProducto As Integer = 5
    Public Const CopiandoRegistro As Integer = 6
    Public Const ConsultandoRegistro As Integer = 7
    Public Const MultiplicandoRegistro As Integer = 8


    Public Caja As Integer = 0

    Public FechaLocal As Boolean = False

    Public rsMantTiposDeMoneda As OleDb.OleDbDataReader

    Public NumeroDeProducto As String = ""
    ''' <summary>
    ''' Starts at 1D, the neutral value for multiplication or division, so amounts stay unchanged
    ''' until another value is loaded.
    ''' </summary>
    Public ValorDeCambio As Decimal = 1D
    Public VersionAVI7 As String = ""
    Public PapelTapiz As String = ""
    Public Prefijo As String = ""
    Public RutaDeReportes As String = ""
    Public ManejaSistemaDePuntos As Boolean = False

    Public VigenciaDeCotizacionesEnDias As Integer = 0
    Public CotizacionesEnHojaOTicket As String = ""

    ' Cotizaciones en Ticket 
    Public RFCAlmacen As Object = Nothing
    Public CERAlmacen As Object = Nothing
    Public Ticket5880 As Boolean = False
    Public ClienteGenerico As Integer = 0

    ''' <summary>
    ''' Each instance field is paired with the matching open flag below; both hold their closed
    ''' defaults at startup.
    ''' </summary>
    Public gInstanciaDeCaja As Integer = -1   '-1:No hay ninguna instancia de esta forma abierta  >= 0 : La instancia de la forma
    Public gInstanciaDeCotizador As Integer = -1   '-1:No hay ninguna instancia de esta forma abierta >= 0 : La instancia de la forma
    Public gCajaAbierta As Boolean = False
    Public gCotizadorAbierto As Boolean = False

    Public letras As String = ""

    Public IVAEnTodosLosProductos As Boolean = False

    'Formato de Factura con la numeración de las cadenas originales SAT
    Public VersionFactura As String = Nothing
    '*****************************************************************
    Public Declare Function GetVolumeInformation Lib "Kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As System.Text.StringBuilder, ByVal nVolumeNameSize As Long, ByVal lpVolumeSerialNumber As Long, ByVal lpMaximumComponentLength As Long, ByVal lpFileSystemFlags As Long, ByVal lpFileSystemNameBuffer As System.Text.StringBuilder, ByVal nFileSystemNameSize As Long) As Long


    ''' <summary>
    ''' Six groups share the suffixes SRV, INS, PTO, BDD, TDA and FL: an Integer with the l prefix,
    ''' an Object with the _e suffix, and a plain Object.
    ''' </summary>
    Public lSRV As Integer = 0
    Public lINS As Integer = 0
    Public lPTO As Integer = 0
    Public lBDD As Integer = 0
    Public lTDA As Integer = 0
    Public lFL As Integer = 0

    Public NDP As Object = Nothing
    Public SRV_e As Object = Nothing
    Public INS_e As Object = Nothing
    Public PTO_e As Object = Nothing
    Public BDD_e As Object = Nothing
    Public TDA_e As Object = Nothing
    Public FL_e As Object = Nothing

    ''' <summary>
    ''' Start as Nothing, so any code that reads them before they are assigned gets Nothing.
    ''' </summary>
    Public SRV As Object = Nothing
    Public INS As Object = Nothing
    Public PTO As Object = Nothing
    Public BDD As Object = Nothing
    Public TDA As Object = Nothing
    Public FL As Object = Nothing

    Public WSLocal As Boolean = False

    ' Donde se guardan datos de configuración de la base de datos.
    Public gServer As String = ""
    Public gBaseDeDatos As String = ""

    ' El almacen activo en la instancia del programa
    Public gAlmacen As Integer = 0

    Public gAlmacenNombre As String = Nothing

    Public gMonedaNacional As String = Nothing
    Public gMonedaNacionalNombre As String = Nothing

    ' El grupo al que pertenece el usuario logeado en el sistema
    Public gGrupo As Integer = 0

    Public gNombre As String = ""
    Public gUsuario As String = ""
    ''' <summary>
    ''' Held as plain String text in a shared field for the whole session.
    ''' </summary>
    Public gPassword As String = ""

    Public gNumeroDeProductoAnterior As String = ""

    'Para leer la configuración, y conocer si se desea utilizar el margen de utilidad predeterminado para productos nuevos
    Public gUtilizarMargenDeUtilidad As Boolean = False

    Public gPermitirSeleccionarAlmacen As Boolean = False
    Public gFacturacionDePrueba As Boolean = False

    ''' <summary>
    ''' gTablaN1 through gTablaN6 below are untyped Objects that start as Nothing.
    ''' </summary>
    Public gEstructuraGDC As Integer = 0 '0=Sin jerarquías  1=Con jerarquías   2=Unica jerarquía
    Public gTablaN1 = Nothing
    Public gTablaN2 = Nothing
    Public gTablaN3 = Nothing
    Public gTablaN4 = Nothing
    Public gTablaN5 = Nothing
    Public gTablaN6 = Nothing

    ''' <summary>
    ''' Assigning Nothing to a Boolean gives False, so the web service starts off;
    ''' gServicioWebSuspendido below also starts False.
    ''' </summary>
    Public gServicioPaginaWeb As Boolean = Nothing
    ''' <summary>
    ''' New Date gives the default DateTime value, DateTime.MinValue, until a real date is loaded;
    ''' the same applies to gFechaSuspencionWeb.
    ''' </summary>
    Public gFechaDeInicioWeb As New Date
    Public gPuertoTiendaWeb As String = Nothing

    Public gServicioWebSuspendido As Boolean = Nothing
    Public gMotivoSuspencionWeb As String = Nothing
    Public gFechaSuspencionWeb As New Date

    ''' <summary>
    ''' The four web folder paths start as Nothing rather than empty strings, so code that reads
    ''' them must handle Nothing.
    ''' </summary>
    Public gCarpetaImagenesWeb As String = Nothing
    Public gCarpetaInstructivosPDFWeb As String = Nothing
    Public gCarpetaInformacionTecnicaPDFWeb As String = Nothing
    Public gCarpetaDeVideoWeb As String = Nothing


    ''' <summary>
    ''' The FTP port, user and password are kept as strings and start as Nothing until configuration
    ''' supplies them.
    ''' </summary>
    Public gPuertoFTPWeb As String = Nothing
    Public gUsuarioFTPWeb As String = Nothing
    Public gPasswordFTPWeb As String = Nothing

    ' Si estamos actualizando el sistema, se direccionan las conexiones al servidor incrustado
    Public gActualizandoSistema As Boolean = False

End Module
