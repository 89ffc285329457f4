Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports clsALVIVIO

Namespace clsALVIVIO
   ''' <summary>
   ''' Wraps each register operation in a single stored-procedure call. Every public method follows
   ''' the same path. It stores BDD and SVR in the shared gBDD and gSVR, has PrepararConexion and
   ''' PrepararComandoPA build the connection and command, adds the parameters, opens the connection
   ''' with AbrirConexion and returns the live OleDbDataReader. Lookups, saves, opening, closing,
   ''' reopening, float changes, deletion and sales reports all take this path. The connection
   ''' closes when the caller closes the reader, or when ExecuteReader fails.
   ''' </summary>
   Public Class clsCajas

      ''' <summary>
      ''' Helper object that only GrabarDatosCaja and RegrabarDatosCaja use. Their ValidaNulosCampoN
      ''' and ValidaNulosCampoA calls turn each optional setting into the value that is actually
      ''' bound, and the value sent is whatever those calls return.
      ''' </summary>
      Private oProcGenerales As clsProcGenerales.clsProcGenerales

      ''' <summary>
      ''' Creates the helper once per instance, so every save made through this instance shares the
      ''' same helper object.
      ''' </summary>
      Sub New()
         oProcGenerales = New clsProcGenerales.clsProcGenerales
      End Sub

      ''' <summary>
      ''' Lists the registers of one store, filtered only by Almacen. The rows and their order are
      ''' whatever sp_CajasPorNumero returns. The caller owns the reader and must read it and close
      ''' it.
      ''' </summary>
      Public Function ConsultaCajasPorNumero(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader

         ' These New instances are replaced by Nothing a few lines below, so the connection and
         ' command that are actually used come from the helper calls.
         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         ' Conexion and Comando reach the helpers as Nothing, so PrepararComandoPA has to assign
         ' Comando. Otherwise the first Comando.Parameters call below would throw a
         ' NullReferenceException.
         Conexion = Nothing
         Comando = Nothing
         ' gBDD and gSVR are shared rather than local, and they are set before PrepararConexion
         ' runs. Every method overwrites them, so afterwards they hold the database and server of
         ' the most recent call.
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_CajasPorNumero")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' The @Almacen parameter above is first created holding the SqlDbType.Int enum value,
         ' then its Value is replaced with Almacen. The number sent is therefore Almacen.
         ' ExecuteReader runs the procedure at this point, and any provider or procedure error
         ' surfaces here as an exception.
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         ' The connection that AbrirConexion opened is not closed here, so it stays open for as
         ' long as the returned reader is in use.
         Return drDatosConsulta

      End Function

      Public Function ConsultaCajasPorNombre(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_CajasPorNombre")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the rows of sp_CajasPorNombre. The caller must read them before the reader is
         ' closed.
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Same shape as the other store-level lookups, but it runs sp_CajasPorNombreCorto.
      ''' </summary>
      Public Function ConsultaCajasPorNombreCorto(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_CajasPorNombreCorto")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the rows of sp_CajasPorNombreCorto with the connection still open.
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Almacen is a Long here, while the other methods use Integer. AddWithValue infers a 64-bit
      ''' integer parameter from it, so this call binds a wider type for the same store number.
      ''' </summary>
      Public Function ConsultaCajasPorAlmacenYNombreDelCajero(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Long) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_CajasPorAlmacenYNombreDelCajero")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the rows of sp_CajasPorAlmacenYNombreDelCajero, with the same ownership rules
         ' as the other lookups.
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Reports the state of one register on one operating day. FechaDeOperacion is a String, so
      ''' it is sent as text rather than as a date, and any conversion is left to the provider or
      ''' the procedure.
      ''' </summary>
      Public Function ConsultaEstadoDeLaCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_ConsultaEstadoDeLaCaja")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         ' The OLE DB provider binds procedure parameters by position, not by name. The Add calls
         ' must therefore stay in this order (Almacen, Caja, FechaDeOperacion) to line up with the
         ' procedure's parameter list.
         Comando.Parameters.AddWithValue("@Caja", Caja)
         Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the state rows. An operating day with no rows gives a reader whose first Read
         ' returns False.
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Reads the stored settings of one register. The register is keyed by the same Almacen and
      ''' Caja pair that GrabarDatosCaja, RegrabarDatosCaja and BorrarCaja receive.
      ''' </summary>
      Public Function ConsultaDatosCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_DatosDeLaCaja")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         ' Caja follows Almacen. This positional order must match sp_DatosDeLaCaja's parameter
         ' list.
         Comando.Parameters.AddWithValue("@Caja", Caja)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Saves a register's basic settings. These are the header and legend texts for the thermal
      ''' and matrix ticket printers, the policy, two display flags, and a letter plus a consecutive
      ''' number for each document kind. The Boolean and Integer arguments are value types and can
      ''' never be Nothing. The Object letters are bound exactly as received.
      ''' </summary>
      Public Function GrabarDatosCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                      ByVal MembreteTT As Object, ByVal LeyendaTT As Object, ByVal MembreteMT As Object, ByVal LeyendaMT As Object,
                                      ByVal Politica As Object,
                                      ByVal MostrarCodigoDeProducto As Boolean, ByVal UtilizarConsecutivoGeneral As Boolean,
                                      ByVal LetraDeFacturas As Object, ByVal ConsecutivoDeFacturas As Integer,
                                      ByVal LetraDeComplementosDePago As Object, ByVal ConsecutivoDeComplementosDePago As Integer,
                                      ByVal LetraDeNotasDeCredito As Object, ByVal ConsecutivoDeNotasDeCredito As Integer,
                                      ByVal LetraDeTraslados As Object, ByVal ConsecutivoDeTraslados As Integer,
                                      ByVal LetraDeRetenciones As Object, ByVal ConsecutivoDeRetenciones As Integer,
                                      ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_GrabarCaja")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@Caja", Caja)
         ' The four header and legend values and the policy go through ValidaNulosCampoN with
         ' True. Each parameter receives the helper's return value, not the raw argument. Any
         ' field added next to them should follow the same pattern if it is meant to behave the
         ' same way.
         Comando.Parameters.AddWithValue("@MembreteTT", oProcGenerales.ValidaNulosCampoN(MembreteTT, True))
         Comando.Parameters.AddWithValue("@LeyendaTT", oProcGenerales.ValidaNulosCampoN(LeyendaTT, True))
         Comando.Parameters.AddWithValue("@MembreteMT", oProcGenerales.ValidaNulosCampoN(MembreteMT, True))
         Comando.Parameters.AddWithValue("@LeyendaMT", oProcGenerales.ValidaNulosCampoN(LeyendaMT, True))
         ' Politica is bound as @IdPoliticaE. The argument and parameter names differ, but under
         ' OLE DB only the position of this Add call matters.
         Comando.Parameters.AddWithValue("@IdPoliticaE", oProcGenerales.ValidaNulosCampoN(Politica, True))
         Comando.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
         Comando.Parameters.AddWithValue("@UsarConsecutivoGeneral", UtilizarConsecutivoGeneral)
         ' The letter and consecutive pairs follow a fixed order: facturas, complementos de pago,
         ' notas de crédito, traslados, retenciones. Each letter comes before its number, and
         ' RegrabarDatosCaja binds the same pairs in the same order.
         Comando.Parameters.AddWithValue("@LetraDeFacturas", LetraDeFacturas)
         Comando.Parameters.AddWithValue("@ConsecutivoDeFacturas", ConsecutivoDeFacturas)
         Comando.Parameters.AddWithValue("@LetraDeComplementosDePago", LetraDeComplementosDePago)
         Comando.Parameters.AddWithValue("@ConsecutivoDeComplementosDePago", ConsecutivoDeComplementosDePago)
         Comando.Parameters.AddWithValue("@LetraDeNotasDeCredito", LetraDeNotasDeCredito)
         Comando.Parameters.AddWithValue("@ConsecutivoDeNotasDeCredito", ConsecutivoDeNotasDeCredito)
         Comando.Parameters.AddWithValue("@LetraDeTraslados", LetraDeTraslados)
         Comando.Parameters.AddWithValue("@ConsecutivoDeTraslados", ConsecutivoDeTraslados)
         Comando.Parameters.AddWithValue("@LetraDeRetenciones", LetraDeRetenciones)
         Comando.Parameters.AddWithValue("@ConsecutivoDeRetenciones", ConsecutivoDeRetenciones)
         ' The user and the update date end the list in both save methods. FechaDeActualizacion is
         ' a Date, so it is bound as a typed date, unlike the String dates the reports send.
         Comando.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
         Comando.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' A save also uses ExecuteReader, so any rows sp_GrabarCaja selects come back to the
         ' caller. A caller that only wants the write still receives a reader and must close it.
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Saves the full settings of a register. It sends the flags, two folios, the policy, the
      ''' five letter and consecutive pairs, and then three printer groups (thermal tickets, matrix
      ''' tickets, documents). After those come the scale's serial settings and the user and date.
      ''' The groups are bound in a fixed order that must line up by position with sp_RegrabarCaja.
      ''' </summary>
      Public Function RegrabarDatosCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                      ByVal MostrarCodigoDeProducto As Boolean, ByVal UtilizarConsecutivoGeneral As Boolean, ByVal FolioVenta As Integer, ByVal FolioPagos As Integer, ByVal IdPoliticaE As Object,
                                      ByVal LetraDeFacturas As Object, ByVal ConsecutivoDeFacturas As Integer,
                                      ByVal LetraDeComplementosDePago As Object, ByVal ConsecutivoDeComplementosDePago As Integer,
                                      ByVal LetraDeNotasDeCredito As Object, ByVal ConsecutivoDeNotasDeCredito As Integer,
                                      ByVal LetraDeTraslados As Object, ByVal ConsecutivoDeTraslados As Integer,
                                      ByVal LetraDeRetenciones As Object, ByVal ConsecutivoDeRetenciones As Integer,
                                      ByVal ImpresoraTermicaTickets As Object, ByVal TipoDeImpresoraTT As Object, ByVal MembreteTT As Object,
                                      ByVal LeyendaTT As Object, ByVal EspecificarAnchoITT As Boolean, ByVal ITT48 As Boolean,
                                      ByVal ITT58 As Boolean, ByVal ITT80 As Boolean, ByVal ITTMAC As Object,
                                      ByVal ImpresoraMatrizTickets As Object, ByVal TipoDeImpresoraMT As Object, ByVal MembreteMT As Object,
                                      ByVal LeyendaMT As Object, ByVal ImprimirEtiquetasIMT As Boolean, ByVal EspecificarAnchoIMT As Boolean,
                                      ByVal IMT48 As Boolean, ByVal IMT58 As Boolean, ByVal IMT80 As Boolean,
                                      ByVal IMTMAC As Object, ByVal ImpresoraDocumentos As Object, ByVal TipoDeImpresoraD As Object,
                                      ByVal IDMAC As Object, ByVal UsarBascula As Boolean, ByVal Puerto As Object,
                                      ByVal VendorId As Integer, ByVal ProductId As Integer, ByVal BaudRate As Object,
                                      ByVal Datos As Object, ByVal StopBits As Integer, ByVal Paridad As Object,
                                      ByVal HandShake As Object, ByVal UsuarioAGrabar As String,
                                      ByVal FechaDeActualizacion As Date) As OleDbDataReader


         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_RegrabarCaja")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@Caja", Caja)
         Comando.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
         Comando.Parameters.AddWithValue("@UsarConsecutivoGeneral", UtilizarConsecutivoGeneral)
         ' FolioVenta and FolioPagos are Integer values, so they always hold a number. They still
         ' pass through ValidaNulosCampoN with True, and whatever the helper returns for that
         ' number is what gets bound.
         Comando.Parameters.AddWithValue("@FolioVenta", oProcGenerales.ValidaNulosCampoN(FolioVenta, True))
         Comando.Parameters.AddWithValue("@FolioPagos", oProcGenerales.ValidaNulosCampoN(FolioPagos, True))
         Comando.Parameters.AddWithValue("@IdPoliticaE", oProcGenerales.ValidaNulosCampoN(IdPoliticaE, True))

         ' As in GrabarDatosCaja, the letters go in raw with no helper call. The consecutives are
         ' Integer values that always carry a number.
         Comando.Parameters.AddWithValue("@LetraDeFacturas", LetraDeFacturas)
         Comando.Parameters.AddWithValue("@ConsecutivoDeFacturas", ConsecutivoDeFacturas)
         Comando.Parameters.AddWithValue("@LetraDeComplementosDePago", LetraDeComplementosDePago)
         Comando.Parameters.AddWithValue("@ConsecutivoDeComplementosDePago", ConsecutivoDeComplementosDePago)
         Comando.Parameters.AddWithValue("@LetraDeNotasDeCredito", LetraDeNotasDeCredito)
         Comando.Parameters.AddWithValue("@ConsecutivoDeNotasDeCredito", ConsecutivoDeNotasDeCredito)
         Comando.Parameters.AddWithValue("@LetraDeTraslados", LetraDeTraslados)
         Comando.Parameters.AddWithValue("@ConsecutivoDeTraslados", ConsecutivoDeTraslados)
         Comando.Parameters.AddWithValue("@LetraDeRetenciones", LetraDeRetenciones)
         Comando.Parameters.AddWithValue("@ConsecutivoDeRetenciones", ConsecutivoDeRetenciones)

         ' Printer name and type go through ValidaNulosCampoA, while header and legend go through
         ' ValidaNulosCampoN, all with True. Each field's helper and flag decide the bound value,
         ' so they must be kept together when a field is moved.
         Comando.Parameters.AddWithValue("@ImpresoraTermicaTickets", oProcGenerales.ValidaNulosCampoA(ImpresoraTermicaTickets, True))
         Comando.Parameters.AddWithValue("@TipoDeImpresoraTT", oProcGenerales.ValidaNulosCampoA(TipoDeImpresoraTT, True))
         Comando.Parameters.AddWithValue("@MembreteTT", oProcGenerales.ValidaNulosCampoN(MembreteTT, True))
         Comando.Parameters.AddWithValue("@LeyendaTT", oProcGenerales.ValidaNulosCampoN(LeyendaTT, True))
         ' The ticket width is expressed as four separate Booleans: EspecificarAnchoITT and the
         ' 48, 58 and 80 switches. Nothing here requires exactly one of them to be set, so any
         ' combination, such as 58 and 80 both True, reaches the procedure unchanged.
         Comando.Parameters.AddWithValue("@EspecificarAnchoITT", oProcGenerales.ValidaNulosCampoN(EspecificarAnchoITT, False))
         Comando.Parameters.AddWithValue("@ITT48", oProcGenerales.ValidaNulosCampoN(ITT48, False))
         Comando.Parameters.AddWithValue("@ITT58", oProcGenerales.ValidaNulosCampoN(ITT58, False))
         Comando.Parameters.AddWithValue("@ITT80", oProcGenerales.ValidaNulosCampoN(ITT80, False))
         Comando.Parameters.AddWithValue("@ITTMAC", oProcGenerales.ValidaNulosCampoA(ITTMAC, False))

         ' The matrix printer group mirrors the thermal group. The one difference is
         ' ImprimirEtiquetasIMT, which sits between the legend and the width switches and must
         ' keep that slot.
         Comando.Parameters.AddWithValue("@ImpresoraMatrizTickets", oProcGenerales.ValidaNulosCampoA(ImpresoraMatrizTickets, True))
         Comando.Parameters.AddWithValue("@TipoDeImpresoraMT", oProcGenerales.ValidaNulosCampoA(TipoDeImpresoraMT, True))
         Comando.Parameters.AddWithValue("@MembreteMT", oProcGenerales.ValidaNulosCampoN(MembreteMT, True))
         Comando.Parameters.AddWithValue("@LeyendaMT", oProcGenerales.ValidaNulosCampoN(LeyendaMT, True))
         ' ImprimirEtiquetasIMT is a Boolean sent through ValidaNulosCampoN with False, the same
         ' helper and flag as the width switches that follow it.
         Comando.Parameters.AddWithValue("@ImprimirEtiquetasIMT", oProcGenerales.ValidaNulosCampoN(ImprimirEtiquetasIMT, False))
         Comando.Parameters.AddWithValue("@EspecificarAnchoIMT", oProcGenerales.ValidaNulosCampoN(EspecificarAnchoIMT, False))
         Comando.Parameters.AddWithValue("@IMT48", oProcGenerales.ValidaNulosCampoN(IMT48, False))
         Comando.Parameters.AddWithValue("@IMT58", oProcGenerales.ValidaNulosCampoN(IMT58, False))
         Comando.Parameters.AddWithValue("@IMT80", oProcGenerales.ValidaNulosCampoN(IMT80, False))
         Comando.Parameters.AddWithValue("@IMTMAC", oProcGenerales.ValidaNulosCampoA(IMTMAC, True))

         ' The document printer has no header, legend or width fields. Only its name, type and
         ' IDMAC are bound, each through ValidaNulosCampoA with True.
         Comando.Parameters.AddWithValue("@ImpresoraDocumentos", oProcGenerales.ValidaNulosCampoA(ImpresoraDocumentos, True))
         Comando.Parameters.AddWithValue("@TipoDeImpresoraD", oProcGenerales.ValidaNulosCampoA(TipoDeImpresoraD, True))
         Comando.Parameters.AddWithValue("@IDMAC", oProcGenerales.ValidaNulosCampoA(IDMAC, True))

         ' The scale block begins with the UsarBascula switch, followed by the serial settings in
         ' the order Puerto, VendorId, ProductId, BaudRate, Datos, StopBits, Paridad, HandShake.
         ' BaudRate is an Object but uses the numeric helper, while Datos, Paridad and HandShake
         ' use the text helper.
         Comando.Parameters.AddWithValue("@UsarBascula", oProcGenerales.ValidaNulosCampoN(UsarBascula, False))
         Comando.Parameters.AddWithValue("@Puerto", oProcGenerales.ValidaNulosCampoA(Puerto, True))
         ' VendorId, ProductId and StopBits are Integer values, so they always carry a number, 0
         ' included, before the helper sees them.
         Comando.Parameters.AddWithValue("@VendorId", oProcGenerales.ValidaNulosCampoN(VendorId, False))
         Comando.Parameters.AddWithValue("@ProductId", oProcGenerales.ValidaNulosCampoN(ProductId, False))
         Comando.Parameters.AddWithValue("@BaudRate", oProcGenerales.ValidaNulosCampoN(BaudRate, False))
         Comando.Parameters.AddWithValue("@Datos", oProcGenerales.ValidaNulosCampoA(Datos, True))
         Comando.Parameters.AddWithValue("@StopBits", oProcGenerales.ValidaNulosCampoN(StopBits, False))
         Comando.Parameters.AddWithValue("@Paridad", oProcGenerales.ValidaNulosCampoA(Paridad, True))
         Comando.Parameters.AddWithValue("@HandShake", oProcGenerales.ValidaNulosCampoA(HandShake, True))

         ' The same closing pair as GrabarDatosCaja: the user name as text and a typed Date.
         Comando.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
         Comando.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns whatever rows sp_RegrabarCaja selects, and the connection stays open until the
         ' caller closes the reader.
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Opens a register for an operating day with its starting cash and six time and amount slots
      ''' for top-ups. All six pairs are always bound, so an unused slot still sends what the caller
      ''' passed: its Object time as given and its Decimal amount, which can be 0 but never Nothing.
      ''' The closing flag, date and time are sent as well.
      ''' </summary>
      Public Function AbrirCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                ByVal FechaDeOperacion As Object, ByVal HoraDeOperacion As Object, ByVal EfectivoAlIniciarElDia As Decimal,
                                ByVal HoraDeIncremento1 As Object, ByVal ImporteDeIncremento1 As Decimal,
                                ByVal HoraDeIncremento2 As Object, ByVal ImporteDeIncremento2 As Decimal,
                                ByVal HoraDeIncremento3 As Object, ByVal ImporteDeIncremento3 As Decimal,
                                ByVal HoraDeIncremento4 As Object, ByVal ImporteDeIncremento4 As Decimal,
                                ByVal HoraDeIncremento5 As Object, ByVal ImporteDeIncremento5 As Decimal,
                                ByVal HoraDeIncremento6 As Object, ByVal ImporteDeIncremento6 As Decimal,
                                ByVal CajaCerrada As Boolean, ByVal FechaDeCierre As Object, ByVal HoraDeCierre As Object) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_AbrirCaja")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@Caja", Caja)
         ' The date and time are Objects, so AddWithValue infers the parameter type from the
         ' runtime value. A String and a Date for the same field therefore produce different
         ' parameter types.
         Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
         Comando.Parameters.AddWithValue("@HoraDeOperacion", HoraDeOperacion)
         ' The amount is bound as a decimal, so a float such as 1500.50 keeps its cents. Any total
         ' over the float and the top-ups is left to the procedure, since nothing is summed here.
         Comando.Parameters.AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
         Comando.Parameters.AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
         Comando.Parameters.AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
         Comando.Parameters.AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
         Comando.Parameters.AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
         Comando.Parameters.AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
         Comando.Parameters.AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)
         ' The closed flag and the closing date and time are part of the opening call too, so the
         ' caller chooses their values when the register is opened. CerrarCaja later sends only
         ' the closing date and time for the same day.
         Comando.Parameters.AddWithValue("@CajaCerrada", CajaCerrada)
         Comando.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
         Comando.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Closes one register for one operating day. The day is identified by Almacen, Caja and
      ''' FechaDeOperacion, and the closing moment is given by FechaDeCierre and HoraDeCierre. All
      ''' three date and time values are Objects bound with their runtime types.
      ''' </summary>
      Public Function CerrarCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                 ByVal FechaDeOperacion As Object, ByVal FechaDeCierre As Object,
                                 ByVal HoraDeCierre As Object) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_CerrarCaja")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@Caja", Caja)
         ' FechaDeOperacion selects which operating day is closed. FechaDeCierre is a separate
         ' value bound after it, and the order of the three must match sp_CerrarCaja.
         Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
         Comando.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
         Comando.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Reopens a register's operating day using only the store, register and day. No times or
      ''' amounts are sent, so whatever reopening resets is decided by sp_ReabrirCaja.
      ''' </summary>
      Public Function ReabrirCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Object) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_ReabrirCaja")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@Caja", Caja)
         ' FechaDeOperacion is an Object, so its inferred parameter type must match what was sent
         ' when the day was opened if the procedure is to find the same day.
         Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Changes the float of an existing operating day. It binds exactly AbrirCaja's parameters in
      ''' the same order, up to the sixth top-up, and leaves out the closing fields. A slot added to
      ''' one of the two methods has to be added to both.
      ''' </summary>
      Public Function ModificarFondoDeCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                ByVal FechaDeOperacion As Object, ByVal HoraDeOperacion As Object, ByVal EfectivoAlIniciarElDia As Decimal,
                                ByVal HoraDeIncremento1 As Object, ByVal ImporteDeIncremento1 As Decimal,
                                ByVal HoraDeIncremento2 As Object, ByVal ImporteDeIncremento2 As Decimal,
                                ByVal HoraDeIncremento3 As Object, ByVal ImporteDeIncremento3 As Decimal,
                                ByVal HoraDeIncremento4 As Object, ByVal ImporteDeIncremento4 As Decimal,
                                ByVal HoraDeIncremento5 As Object, ByVal ImporteDeIncremento5 As Decimal,
                                ByVal HoraDeIncremento6 As Object, ByVal ImporteDeIncremento6 As Decimal) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_ModificarFondoDeCaja")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@Caja", Caja)
         Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
         Comando.Parameters.AddWithValue("@HoraDeOperacion", HoraDeOperacion)
         ' The new starting cash and all six slots are sent every time, so the caller must pass
         ' the unchanged slots back as well. An amount left at 0 is bound as 0.
         Comando.Parameters.AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
         Comando.Parameters.AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
         Comando.Parameters.AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
         Comando.Parameters.AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
         Comando.Parameters.AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
         Comando.Parameters.AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
         Comando.Parameters.AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
         Comando.Parameters.AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the rows of sp_ModificarFondoDeCaja, with the connection kept open for the
         ' reader.
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Deletes a register by store and number. It uses the same enum-then-Value pattern as
      ''' ConsultaCajasPorNumero, so the numbers bound are Almacen and Caja.
      ''' </summary>
      Public Function BorrarCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)
         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_BorrarCaja")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
         Comando.Parameters.AddWithValue("@Caja", SqlDbType.Int).Value = Caja

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Even a deletion returns a reader, which the caller must close to finish with the
         ' connection.
         drDatosConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosConsulta

      End Function

      ''' <summary>
      ''' Counts normal sales across a register range and a date range. Every report below takes
      ''' these same five values (Almacen, CajaDesde, CajaHasta, FechaDesde, FechaHasta), except
      ''' VentaInicial and VentaFinal, which take a single Caja.
      ''' </summary>
      Public Function DatosNumeroVentasNormales(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                          ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                          ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosDeLaConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)

         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_NumeroDeVentas")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         ' The bounds are not checked here. CajaDesde 5 with CajaHasta 2 is sent unchanged, and
         ' how a reversed range behaves depends only on the procedure.
         Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
         Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
         ' The dates are Strings, so they are bound as text. The caller must supply them in a form
         ' the procedure accepts, and the same rule applies to every report method below.
         Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
         Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' The result comes from sp_NumeroDeVentas, and the caller reads it like any other reader.
         drDatosDeLaConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosDeLaConsulta

      End Function


      ''' <summary>
      ''' Takes the same arguments as DatosNumeroVentasNormales but calls
      ''' sp_NumeroDeVentasCanceladas, so the two can be called with identical values to compare
      ''' normal and canceled figures.
      ''' </summary>
      Public Function DatosNumeroVentasCanceladas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                        ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                        ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosDeLaConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)

         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_NumeroDeVentasCanceladas")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         ' The range parameters follow the same positional order as in every other range report.
         Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
         Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
         Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
         Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         drDatosDeLaConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosDeLaConsulta

      End Function


      ''' <summary>
      ''' Takes one register instead of a range, together with a date range. VentaFinal has the same
      ''' signature and parameter order, so the two can be called with identical arguments.
      ''' </summary>
      Public Function VentaInicial(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                           ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosDeLaConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)

         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_VentaInicial")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         ' @Caja sits where the range methods have @CajaDesde and @CajaHasta, so these two methods
         ' bind four parameters instead of five.
         Comando.Parameters.AddWithValue("@Caja", Caja)
         Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
         Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         drDatosDeLaConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosDeLaConsulta

      End Function


      ''' <summary>
      ''' Mirrors VentaInicial exactly except that it calls sp_VentaFinal.
      ''' </summary>
      Public Function VentaFinal(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                           ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosDeLaConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)

         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_VentaFinal")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@Caja", Caja)
         Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
         Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the rows of sp_VentaFinal for that single register and date range.
         drDatosDeLaConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosDeLaConsulta

      End Function


      ''' <summary>
      ''' Returns the rows of sp_VentasGrabadas for the register range and date range, using the
      ''' common five-value signature.
      ''' </summary>
      Public Function DatosVentasGrabadas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                         ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                         ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosDeLaConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)

         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_VentasGrabadas")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
         Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
         Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
         Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' The reader is returned on an open connection, like every other method here.
         drDatosDeLaConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosDeLaConsulta

      End Function


      ''' <summary>
      ''' Same five values, sent to sp_VentasExcentas. The procedure name is spelled this way and
      ''' must match the database exactly.
      ''' </summary>
      Public Function DatosVentasExcentas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                 ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                 ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosDeLaConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)

         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_VentasExcentas")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
         Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
         Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
         Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the rows of sp_VentasExcentas.
         drDatosDeLaConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosDeLaConsulta

      End Function

      ''' <summary>
      ''' Same five values, sent to sp_VentasCanceladas. DatosNumeroVentasCanceladas uses a
      ''' different procedure with identical arguments.
      ''' </summary>
      Public Function VentasCanceladas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                      ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                      ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosDeLaConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)

         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_VentasCanceladas")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
         Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
         Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
         Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the canceled-sale rows from sp_VentasCanceladas, which the caller must read and
         ' close.
         drDatosDeLaConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosDeLaConsulta

      End Function

      ''' <summary>
      ''' Same five values, sent to sp_DatosDesgloceConsolidado. DatosSumasConsolidado takes the
      ''' same arguments, so a report can call both with one set of values.
      ''' </summary>
      Public Function DatosDesgloceConsolidado(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                       ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                       ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosDeLaConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)

         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_DatosDesgloceConsolidado")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
         Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
         Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
         Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the consolidated breakdown rows on an open connection.
         drDatosDeLaConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosDeLaConsulta

      End Function
      ''' <summary>
      ''' Same five values, sent to sp_SumasConsolidadoDesgloce. The method name and the procedure
      ''' name put the words in a different order, and the procedure name is the one the database
      ''' must have.
      ''' </summary>
      Public Function DatosSumasConsolidado(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                    ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                    ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader

         Dim Conexion As New OleDbConnection
         Dim Comando As New OleDbCommand
         Dim drDatosDeLaConsulta As OleDbDataReader

         Conexion = Nothing
         Comando = Nothing
         gBDD = BDD
         gSVR = SVR

         'Preparamos la conexión
         Call PrepararConexion(Conexion)

         'Preparamos el comando
         Call PrepararComandoPA(Conexion, Comando, "sp_SumasConsolidadoDesgloce")

         'Parámetros
         Comando.Parameters.AddWithValue("@Almacen", Almacen)
         Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
         Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
         Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
         Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

         'Abrimos la conexion
         Call AbrirConexion(Conexion)
         ' Returns the consolidated sum rows. As with every method here, a failure closes the
         ' connection and raises out of ExecuteReader.
         drDatosDeLaConsulta = EjecutarLector(Conexion, Comando)

         Return drDatosDeLaConsulta

      End Function
    ''' <summary>
    ''' Returns the registers of one store from sp_CajasPorAlmacenYCaja. The store number is the
    ''' only parameter sent.
    ''' </summary>
    Public Function ConsultaCajasPorAlmacenYCaja(ByVal BDD As String, ByVal SVR As String,
                                                 ByVal Almacen As Integer) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        ' PrepararConexion and PrepararComandoPA must assign these references. If cmm were still
        ' Nothing when its Parameters are reached, the call would throw a NullReferenceException.
        cnn = Nothing
        cmm = Nothing

        ' gBDD and gSVR are set before PrepararConexion runs and are never reset here. After any
        ' call they hold the database and server passed to that call.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_CajasPorAlmacenYCaja")

        With cmm.Parameters
            .AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        End With

        ' ExecuteReader needs an open connection, so the connection is opened after binding and
        ' just before execution.
        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function
    ''' <summary>
    ''' Replaces the three printer settings of one register. All three are declared Object and each
    ''' passes through ValidaNulosCampoN before binding.
    ''' </summary>
    Public Function RegrabarDispositivoDeImpresion(ByVal BDD As String, ByVal SVR As String,
                                                   ByVal Almacen As Integer,
                                                   ByVal Caja As Integer,
                                                   ByVal ImpresoraTermicaTickets As Object,
                                                   ByVal ImpresoraMatrizTickets As Object,
                                                   ByVal ImpresoraDocumentos As Object) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegrabarDispositivoDeImpresion")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@ImpresoraTermicaTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraTermicaTickets, True))
            .AddWithValue("@ImpresoraMatrizTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraMatrizTickets, True))
            .AddWithValue("@ImpresoraDocumentos", oProcGenerales.ValidaNulosCampoN(ImpresoraDocumentos, True))
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function
   End Class
End Namespace
