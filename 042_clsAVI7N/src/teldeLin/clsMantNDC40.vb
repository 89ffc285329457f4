' Passes values to SQL stored procedures through OleDb, with one public function per procedure,
' split into a Grabar region and a Regrabar region. Every function takes the same path. It writes
' its BDD and SVR arguments into the shared gBDD and gSVR fields of mdlDefinicionesGlobales and
' lets PrepararConexion and PrepararComandoPA build a connection and a command for the named
' procedure. It then adds parameters, mostly through oProcGenerales.ValidaNulosCampoA or
' ValidaNulosCampoN, opens the connection with AbrirConexion and runs ExecuteReader. Most
' functions hand the open reader to the caller, while the two PDF/XML functions read its first row
' themselves and reduce it to a Boolean and an error text. Rows are keyed either by a credit-note
' number or by the Almacen, Caja, Operacion, Consecutivo quartet, with Secuencia-style integers
' added where a record has several entries.
Imports System.Data.OleDb
Imports teldeLin.mdlDefinicionesGlobales

Namespace teldeLin
''' <summary>
''' The class declares no fields. Apart from the oProcGenerales helper it calls, the only state its
''' functions touch is gBDD and gSVR in mdlDefinicionesGlobales. Each call overwrites both and
''' leaves them set after returning, so code that reads them later sees the arguments of the most
''' recent call made through this class.
''' </summary>
Public Class clsMantNDC40

#Region "GRABAR"
    Public Function GrabarDatosComprobanteNDC40(ByVal BDD As String, ByVal SVR As String,
                                                ByVal NotaDeCredito As Integer) As OleDb.OleDbDataReader
        ' The return slot starts as Nothing and is replaced only when ExecuteReader completes. No
        ' step here catches exceptions, so a failure in PrepararConexion, AbrirConexion or
        ' ExecuteReader propagates to the caller instead of producing this Nothing.
        GrabarDatosComprobanteNDC40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        ' These are module-level fields written before PrepararConexion runs. They keep BDD and
        ' SVR after this function returns, and any later code that reads them sees these values
        ' until another call replaces them.
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        ' PrepararConexion and PrepararComandoPA have to leave usable objects in both variables,
        ' because the next lines use oComandoCFDI.Parameters directly. The string passed here is
        ' the only thing that decides which procedure runs.
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosComprobanteNDC40")
        ' NotaDeCredito is an Integer, so AddWithValue infers an integer type for it. It needs no
        ' ValidaNulos call because an Integer argument can never be Nothing; a caller passing
        ' Nothing gets 0.
        oComandoCFDI.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        ' The connection is opened only after every parameter is in place. An exception while
        ' adding parameters therefore happens before any connection has been opened by this
        ' function.
        AbrirConexion(oConexionCFDI)
        ' The reader comes back open and tied to the connection opened above, and this function
        ' keeps no reference to either. No CommandBehavior is passed, so closing the reader alone
        ' does not close that connection.
        GrabarDatosComprobanteNDC40 = oComandoCFDI.ExecuteReader
    End Function
    ''' <summary>
    ''' Sends one concept row of a credit note to sp_GrabarDatosConceptoNDC40, identified by
    ''' NotaDeCredito together with Secuencia. Whether a repeated pair replaces, duplicates or is
    ''' refused is up to the procedure, since nothing here checks it.
    ''' </summary>
    Public Function GrabarDatosConceptoNDC40(ByVal BDD As String, ByVal SVR As String,
                                             ByVal NotaDeCredito As Integer, ByVal Secuencia As Integer,
                                             ByVal ClaveProdServ As Object, ByVal NoIdentificacion As Object,
                                             ByVal Cantidad As Decimal, ByVal ClaveUnidad As Object,
                                             ByVal Unidad As Object, ByVal Descripcion As Object,
                                             ByVal ValorUnitario As Decimal, ByVal Importe As Decimal,
                                             ByVal Descuento As Decimal, ByVal ObjetoImp As Object
                                             ) As OleDb.OleDbDataReader
        GrabarDatosConceptoNDC40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        ' This shared-field write happens in every function of the class. Two calls with different
        ' BDD values leave gBDD holding whichever ran last.
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosConceptoNDC40")
        ' OleDb binds stored-procedure parameters by position rather than by name. The order of
        ' these AddWithValue calls must therefore match the procedure's parameter order: renaming
        ' a parameter here has no effect on binding, but moving a line changes which value lands
        ' where.
        oComandoCFDI.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' The ValidaNulosCampoA flag is False only for ClaveProdServ. NoIdentificacion,
        ' ClaveUnidad, Unidad, Descripcion and ObjetoImp pass True. Keep each field's flag as it
        ' is when editing, because the flag is part of how that field reaches the procedure.
        oComandoCFDI.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(ClaveProdServ, False))
        oComandoCFDI.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(NoIdentificacion, True))
        ' Cantidad, ValorUnitario, Importe and Descuento are Decimals sent through
        ' ValidaNulosCampoN with flag False. For example, Cantidad 2, ValorUnitario 50 and Importe
        ' 100 are sent as those three values; nothing here checks that Importe equals Cantidad
        ' times ValorUnitario.
        oComandoCFDI.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(Cantidad, False))
        oComandoCFDI.Parameters.AddWithValue("@ClaveUnidad", oProcGenerales.ValidaNulosCampoA(ClaveUnidad, True))
        oComandoCFDI.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(Unidad, True))
        oComandoCFDI.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        oComandoCFDI.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(ValorUnitario, False))
        oComandoCFDI.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        oComandoCFDI.Parameters.AddWithValue("@Descuento", oProcGenerales.ValidaNulosCampoN(Descuento, False))
        ' ObjetoImp is the last parameter added, so under positional binding it fills the
        ' procedure's last parameter slot.
        oComandoCFDI.Parameters.AddWithValue("@ObjetoImp", oProcGenerales.ValidaNulosCampoA(ObjetoImp, True))
        AbrirConexion(oConexionCFDI)
        ' As in the other reader-returning functions, the reader is handed back unread, so rows or
        ' messages the procedure produces are seen only by the caller.
        GrabarDatosConceptoNDC40 = oComandoCFDI.ExecuteReader
    End Function


    ''' <summary>
    ''' Has no As clause, so the function returns Object and callers receive the reader typed as
    ''' Object. Using it requires late binding or a cast to OleDbDataReader. Unlike most functions
    ''' here, its return slot is not set to Nothing first.
    ''' </summary>
    Public Function GrabarInformacionGlobalNDC40(ByVal BDD As String, ByVal SVR As String,
                                                 ByVal NotaDeCredito As Integer, ByVal Periodicidad As String,
                                                 ByVal Meses As String, ByVal Año As String)
        ' The steps from here to ExecuteReader match the other functions, only the procedure name
        ' and parameters differ.
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarInformacionGlobalNDC40")
        oComandoCFDI.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        ' Periodicidad is sent with flag False, while Meses and Año use True. All three are
        ' Strings, so a caller omitting one passes Nothing into ValidaNulosCampoA.
        oComandoCFDI.Parameters.AddWithValue("@Periodicidad", oProcGenerales.ValidaNulosCampoA(Periodicidad, False))
        oComandoCFDI.Parameters.AddWithValue("@Meses", oProcGenerales.ValidaNulosCampoA(Meses, True))
        oComandoCFDI.Parameters.AddWithValue("@Año", oProcGenerales.ValidaNulosCampoA(Año, True))
        AbrirConexion(oConexionCFDI)
        ' Assigning the reader to the Object-typed function name is what makes it the return
        ' value.
        GrabarInformacionGlobalNDC40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Also returns Object because it has no As clause. Each call carries one TipoDeRelacion and
    ''' UUID pair, so a note with three related UUIDs takes three calls, told apart by Secuencia
    ''' values such as 1, 2 and 3.
    ''' </summary>
    Public Function GrabarUUIDRelacionadosNDC40(ByVal BDD As String, ByVal SVR As String,
                                               ByVal NotaDeCredito As Integer, ByVal Secuencia As Integer,
                                               ByVal TipoDeRelacion As String, ByVal UUID As String)
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarUUIDRelacionadosNDC40")
        oComandoCFDI.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' TipoDeRelacion uses flag False and UUID uses True, even though both are Strings.
        oComandoCFDI.Parameters.AddWithValue("@TipoDeRelacion", oProcGenerales.ValidaNulosCampoA(TipoDeRelacion, False))
        oComandoCFDI.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, True))
        AbrirConexion(oConexionCFDI)
        GrabarUUIDRelacionadosNDC40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends one tax row for a credit-note line to sp_GrabarDatosImpuestosNDCRT40, keyed by
    ''' NotaDeCredito and Secuencia. GrabarDatosImpuestosRT40 sends the same fields keyed by the
    ''' Almacen, Caja, Operacion, Consecutivo quartet instead.
    ''' </summary>
    Public Function GrabarDatosImpuestosNDCRT40(ByVal BDD As String, ByVal SVR As String,
                                                ByVal NotaDeCredito As Integer, ByVal Secuencia As Integer,
                                                ByVal Base As Decimal, ByVal TipoDeImpuesto As String,
                                                ByVal Impuesto As Object, ByVal TipoFactor As Object,
                                                ByVal Tasa As Decimal, ByVal Importe As Decimal,
                                                ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer
                                                ) As OleDb.OleDbDataReader
        GrabarDatosImpuestosNDCRT40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosImpuestosNDCRT40")
        ' NotaDeCredito and Secuencia are the first two parameters, so a procedure expecting them
        ' in the other order would receive them swapped.
        oComandoCFDI.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        oComandoCFDI.Parameters.AddWithValue("@Base", oProcGenerales.ValidaNulosCampoN(Base, False))
        ' TipoDeImpuesto, TipoFactor and ClaveImpuesto are added as received, without a
        ' ValidaNulos call, so a Nothing in any of them reaches AddWithValue unchanged.
        ' AddWithValue infers each parameter's type from the runtime value.
        oComandoCFDI.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        ' Impuesto is the only one of the four text-like values that goes through
        ' ValidaNulosCampoA here, with flag True.
        oComandoCFDI.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(Impuesto, True))
        oComandoCFDI.Parameters.AddWithValue("@TipoFactor", TipoFactor)
        oComandoCFDI.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(Tasa, False))
        oComandoCFDI.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        oComandoCFDI.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        ' Porcentaje is an Integer but goes through the same ValidaNulosCampoN call with flag
        ' False as the Decimal amounts Base, Tasa and Importe, so that helper receives an Integer
        ' value here.
        oComandoCFDI.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje, False))
        AbrirConexion(oConexionCFDI)
        GrabarDatosImpuestosNDCRT40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends a stamping complement for the record identified by Almacen, Caja, Operacion and
    ''' Consecutivo to sp_GrabarDatosComplementoTFD40. RegrabarDatosComplementoTFDNDC40 sends the
    ''' same ten fields keyed by NotaDeCredito.
    ''' </summary>
    Public Function GrabarDatosComplementoTFD40(ByVal BDD As String, ByVal SVR As String,
                                                ByVal Almacen As Integer, ByVal Caja As Integer,
                                                ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                                ByVal Version As String, ByVal UUID As String,
                                                ByVal FechaTimbrado As String, ByVal RfcProvCertif As String,
                                                ByVal Leyenda As String, ByVal SelloCFD As Object,
                                                ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object,
                                                ByVal CodigoQR As Byte, ByVal CadenaOriginal As Object
                                                ) As OleDb.OleDbDataReader
        GrabarDatosComplementoTFD40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosComplementoTFD40")
        ' These four key values are added raw, without ValidaNulos, because they are value types
        ' that cannot be Nothing.
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        ' Operacion is a Long, so AddWithValue gives it a 64-bit type, while Almacen, Caja and
        ' Consecutivo are 32-bit Integers. The procedure's parameters must accept those widths.
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' Every ValidaNulosCampoA call for this record uses flag False. That covers nine fields,
        ' and the same nine use the same flag in RegrabarDatosComplementoTFDNDC40.
        oComandoCFDI.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, False))
        oComandoCFDI.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, False))
        oComandoCFDI.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado, False))
        oComandoCFDI.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif, False))
        oComandoCFDI.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda, False))
        oComandoCFDI.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD, False))
        oComandoCFDI.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT, False))
        oComandoCFDI.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT, False))
        ' CodigoQR is declared as a single Byte here, so AddWithValue infers a one-byte numeric
        ' type and sends one value from 0 to 255. The Regrabar counterpart takes it as Object,
        ' where the type follows whatever runtime value is passed.
        oComandoCFDI.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        oComandoCFDI.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal, False))
        AbrirConexion(oConexionCFDI)
        ' The reader returned here follows the same ownership rule as the others: the caller must
        ' close it.
        GrabarDatosComplementoTFD40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends one set of third-party data for a line of the record to sp_GrabarDatosACTXConcepto40,
    ''' identified by the quartet plus Secuencia. All four text fields use ValidaNulosCampoA with
    ''' flag True.
    ''' </summary>
    Public Function GrabarDatosACuentaTerceros40(ByVal BDD As String, ByVal SVR As String,
                                                 ByVal Almacen As Integer, ByVal Caja As Integer,
                                                 ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                                 ByVal Secuencia As Integer, ByVal RfcACuentaTerceros As Object,
                                                 ByVal NombreACuentaTerceros As Object, ByVal RegimenFiscalACuentaTerceros As Object,
                                                 ByVal DomicilioFiscalACuentaTerceros As Object
                                                 ) As OleDb.OleDbDataReader
        GrabarDatosACuentaTerceros40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The procedure name differs from the function name, so a search for the function's name
        ' will not find the procedure it runs.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosACTXConcepto40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' The four values are Objects and go through ValidaNulosCampoA in signature order.
        ' Changing their order here would swap values under positional binding.
        oComandoCFDI.Parameters.AddWithValue("@RfcACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RfcACuentaTerceros, True))
        oComandoCFDI.Parameters.AddWithValue("@NombreACuentaTerceros", oProcGenerales.ValidaNulosCampoA(NombreACuentaTerceros, True))
        oComandoCFDI.Parameters.AddWithValue("@RegimenFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RegimenFiscalACuentaTerceros, True))
        oComandoCFDI.Parameters.AddWithValue("@DomicilioFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(DomicilioFiscalACuentaTerceros, True))

        AbrirConexion(oConexionCFDI)
        ' The blank line above has no effect; the connection is opened only after all nine
        ' parameters have been added.
        GrabarDatosACuentaTerceros40 = oComandoCFDI.ExecuteReader
    End Function

    Public Function GrabarDatosInformacionAduanera40(ByVal BDD As String, ByVal SVR As String,
                                                     ByVal Almacen As Integer, ByVal Caja As Integer,
                                                     ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                                     ByVal Secuencia As Integer, ByVal IANumeroDePedimento As Object
                                                     ) As OleDb.OleDbDataReader
        GrabarDatosInformacionAduanera40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The key set is the quartet plus Secuencia, the same as GrabarDatosACuentaTerceros40 and
        ' GrabarDatosCuentaPredial40.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosIAXConcepto40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' IANumeroDePedimento is an Object passed through ValidaNulosCampoA with flag True.
        oComandoCFDI.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumeroDePedimento, True))
        AbrirConexion(oConexionCFDI)
        GrabarDatosInformacionAduanera40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends one CuentaPredial value for a line to sp_GrabarDatosCPXConcepto40, identified by the
    ''' quartet plus Secuencia.
    ''' </summary>
    Public Function GrabarDatosCuentaPredial40(ByVal BDD As String, ByVal SVR As String,
                                               ByVal Almacen As Integer, ByVal Caja As Integer,
                                               ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                               ByVal Secuencia As Integer, ByVal CuentaPredial As Object
                                               ) As OleDb.OleDbDataReader
        GrabarDatosCuentaPredial40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The procedure name here is shorter than the function name, so keep the two in step by
        ' hand when renaming either.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosCPXConcepto40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' CuentaPredial is an Object passed through ValidaNulosCampoA with flag True, like the
        ' other optional text fields of this region.
        oComandoCFDI.Parameters.AddWithValue("@CuentaPredial", oProcGenerales.ValidaNulosCampoA(CuentaPredial, True))
        AbrirConexion(oConexionCFDI)
        GrabarDatosCuentaPredial40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends one part row for a line to sp_GrabarDatosParte40. Unlike GrabarDatosConceptoNDC40 it
    ''' sends no ClaveUnidad, ObjetoImp or Descuento.
    ''' </summary>
    Public Function GrabarDatosParte40(ByVal BDD As String, ByVal SVR As String,
                                       ByVal Almacen As Integer, ByVal Caja As Integer,
                                       ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                       ByVal Secuencia As Integer, ByVal PCantidad As Decimal, ByVal PClaveProdServ As Object,
                                       ByVal PUnidad As Object, ByVal PNoIdentificacion As Object,
                                       ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal,
                                       ByVal PImporte As Decimal
                                       ) As OleDb.OleDbDataReader
        GrabarDatosParte40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The arguments arrive with PCantidad before PClaveProdServ, but the parameters are added
        ' with ClaveProdServ first. Under OleDb's positional binding, the AddWithValue order is
        ' the one that counts.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosParte40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' PClaveProdServ uses flag False, matching ClaveProdServ in GrabarDatosConceptoNDC40. The
        ' other text fields of the part use True.
        oComandoCFDI.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(PClaveProdServ, False))
        oComandoCFDI.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        ' The three Decimal amounts use ValidaNulosCampoN with flag False. For example, PCantidad
        ' 3 and PValorUnitario 10 are sent as given, and PImporte is not derived from them here.
        oComandoCFDI.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
        oComandoCFDI.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        oComandoCFDI.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        oComandoCFDI.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
        oComandoCFDI.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(PImporte, False))
        AbrirConexion(oConexionCFDI)
        GrabarDatosParte40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends one IA entry for a part to sp_GrabarDatosIAXParte40 with a single Secuencia.
    ''' RegrabarDatosPInformacionAduanera40, by contrast, sends SecuenciaP and SecuenciaIA
    ''' separately.
    ''' </summary>
    Public Function GrabarDatosIAPorParte40(ByVal BDD As String, ByVal SVR As String,
                                            ByVal Almacen As Integer, ByVal Caja As Integer,
                                            ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                            ByVal Secuencia As Integer, ByVal PIANumeroDePedimento As Object
                                            ) As OleDb.OleDbDataReader
        GrabarDatosIAPorParte40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The key parameters and their order are the same as in GrabarDatosInformacionAduanera40;
        ' only the procedure and the last parameter's name differ.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosIAXParte40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' The value is bound as @NumeroDePedimento rather than @IANumero. Under positional
        ' binding, this name does not affect which procedure parameter receives it.
        oComandoCFDI.Parameters.AddWithValue("@NumeroDePedimento", oProcGenerales.ValidaNulosCampoA(PIANumeroDePedimento, True))
        AbrirConexion(oConexionCFDI)
        GrabarDatosIAPorParte40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Record-keyed counterpart of GrabarDatosImpuestosNDCRT40. The same eight tax fields are sent
    ''' with the same helpers and flags, after the quartet and Secuencia.
    ''' </summary>
    Public Function GrabarDatosImpuestosRT40(ByVal BDD As String, ByVal SVR As String,
                                             ByVal Almacen As Integer, ByVal Caja As Integer,
                                             ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                             ByVal Secuencia As Integer, ByVal Base As Decimal,
                                             ByVal TipoDeImpuesto As String, ByVal Impuesto As Object,
                                             ByVal TipoFactor As Object, ByVal Tasa As Decimal,
                                             ByVal Importe As Decimal, ByVal ClaveImpuesto As Object,
                                             ByVal Porcentaje As Integer
                                             ) As OleDb.OleDbDataReader
        GrabarDatosImpuestosRT40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' Procedure names for record-keyed rows have no NDC in them, which is how this function
        ' and the NotaDeCredito one reach different procedures.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosImpuestosRT40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' Base, Tasa and Importe use ValidaNulosCampoN with flag False, so the flag matches the
        ' NDC variant field by field.
        oComandoCFDI.Parameters.AddWithValue("@Base", oProcGenerales.ValidaNulosCampoN(Base, False))
        oComandoCFDI.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oComandoCFDI.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(Impuesto, True))
        oComandoCFDI.Parameters.AddWithValue("@TipoFactor", TipoFactor)
        oComandoCFDI.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(Tasa, False))
        oComandoCFDI.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        ' ClaveImpuesto and TipoFactor again go in raw, so their parameter types come from
        ' whatever runtime values the caller passes.
        oComandoCFDI.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        oComandoCFDI.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje, False))
        AbrirConexion(oConexionCFDI)
        GrabarDatosImpuestosRT40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends one Adenda value for the record to sp_GrabarDatosAdenda40, keyed only by the quartet.
    ''' There is no Secuencia, so the quartet is the only key this call provides.
    ''' </summary>
    Public Function GrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String,
                                         ByVal Almacen As Integer, ByVal Caja As Integer,
                                         ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                         ByVal Adenda As Object
                                         ) As OleDb.OleDbDataReader
        GrabarDatosAdenda40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The same quartet reaches RegrabarDatosAdenda40's procedure, so the two calls address the
        ' record the same way.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosAdenda40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' Adenda is an Object passed through ValidaNulosCampoA with flag True.
        oComandoCFDI.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
        AbrirConexion(oConexionCFDI)
        GrabarDatosAdenda40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends the record's XML to sp_GrabarDatosXML40, keyed by the quartet.
    ''' </summary>
    Public Function GrabarDatosXML40(ByVal BDD As String, ByVal SVR As String,
                                     ByVal Almacen As Integer, ByVal Caja As Integer,
                                     ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                     ByVal XML As Object) As OleDb.OleDbDataReader

        ' The blank line before this has no effect; the function body follows the common pattern.
        GrabarDatosXML40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarDatosXML40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' XML is added as received, without ValidaNulos. AddWithValue infers the parameter type
        ' from the runtime value, so a String and a Byte array produce different OleDb types.
        oComandoCFDI.Parameters.AddWithValue("@XML", XML)
        AbrirConexion(oConexionCFDI)
        GrabarDatosXML40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Stores the PDF, XML and cancellation XML files with their names through
    ''' sp_GrabarFacturaPDF_XML_XMLC and interprets the single result row. It returns True only when
    ''' the first row's Resultado column equals "OK". When Resultado is anything else, it copies the
    ''' row's "Codigo de error" column into MsgError.
    ''' </summary>
    Public Function GrabarPDFyXML40(ByVal BDD As String, ByVal SVR As String,
                                    ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                    ByVal NombrePDF As String, ByVal FacturaPDF() As Byte,
                                    ByVal NombreXML As String, ByVal FacturaXML() As Byte,
                                    ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte,
                                    ByRef MsgError As String) As Boolean
        ' Resultado starts False, which is what the function returns when the procedure produces
        ' no rows.
        Dim Resultado As Boolean = False
        ' The reader stays local. Unlike the other functions, the caller never receives it.
        Dim oDatosFacturasPDF As OleDb.OleDbDataReader = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        ' gBDD and gSVR are used here without the module qualifier, which the Imports of
        ' mdlDefinicionesGlobales at the top allows. They are the same shared fields as elsewhere.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarFacturaPDF_XML_XMLC")

        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComandoCFDI.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        ' IIf evaluates both branches and picks one. A Nothing array becomes DBNull.Value, while a
        ' zero-length array is not Nothing and is sent as empty binary data. The file names go
        ' through ValidaNulosCampoA with flag True instead.
        oComandoCFDI.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF), DBNull.Value, FacturaPDF))
        oComandoCFDI.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        oComandoCFDI.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML), DBNull.Value, FacturaXML))
        oComandoCFDI.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        oComandoCFDI.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion), DBNull.Value, XMLCancelacion))
        ' As elsewhere, the connection is opened only after all ten parameters have been added.
        AbrirConexion(oConexionCFDI)
        ' ExecuteReader runs the procedure. Its first result row is the only one this function
        ' looks at.
        oDatosFacturasPDF = oComandoCFDI.ExecuteReader
        ' HasRows guards the Read below. With no rows the function returns False and leaves
        ' MsgError as the caller passed it in.
        If oDatosFacturasPDF.HasRows Then
            ' Only one row is read; any further rows or result sets are ignored.
            oDatosFacturasPDF.Read()
            ' The column value is an Object compared with a String through late binding. For
            ' example, "OK" gives True, while "Error" gives False and leads to the error copy
            ' below. Letter case is handled according to the project's Option Compare setting.
            If oDatosFacturasPDF("Resultado") = "OK" Then
                Resultado = True
            Else
                Resultado = False
                ' MsgError is ByRef, so the caller sees the "Codigo de error" value only on this
                ' path. On success it keeps whatever the caller passed in.
                MsgError = oDatosFacturasPDF("Codigo de error")
            End If
        End If
        ' The Boolean is the only outcome besides MsgError. Exceptions from the database still
        ' propagate to the caller.
        GrabarPDFyXML40 = Resultado
    End Function

    ''' <summary>
    ''' Same logic as GrabarPDFyXML40, run against sp_GrabarFacturaPDF_XML_XMLC_PPD and keyed by
    ''' Credito and NumeroDeAbono instead of the quartet. It reads the same Resultado and "Codigo de
    ''' error" columns from the first row.
    ''' </summary>
    Public Function GrabarPDFyXML40PPD(ByVal BDD As String, ByVal SVR As String,
                                       ByVal Credito As Integer, ByVal NumeroDeAbono As Integer,
                                       ByVal NombrePDF As String, ByVal FacturaPDF() As Byte,
                                       ByVal NombreXML As String, ByVal FacturaXML() As Byte,
                                       ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte,
                                       ByRef MsgError As String) As Boolean
        Dim Resultado As Boolean = False
        Dim oDatosFacturasPDF As OleDb.OleDbDataReader = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' Only the procedure name and the two key parameters differ from GrabarPDFyXML40, so a
        ' change to the file-parameter handling should be made in both functions.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_GrabarFacturaPDF_XML_XMLC_PPD")

        ' Credito is added first and the abono number second, which under positional binding must
        ' match the procedure's order.
        oComandoCFDI.Parameters.AddWithValue("@Credito", Credito)
        ' NumeroDeAbono is bound under the shorter name @Abono.
        oComandoCFDI.Parameters.AddWithValue("@Abono", NumeroDeAbono)
        oComandoCFDI.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        oComandoCFDI.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF), DBNull.Value, FacturaPDF))
        oComandoCFDI.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        oComandoCFDI.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML), DBNull.Value, FacturaXML))
        oComandoCFDI.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        oComandoCFDI.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion), DBNull.Value, XMLCancelacion))
        AbrirConexion(oConexionCFDI)
        oDatosFacturasPDF = oComandoCFDI.ExecuteReader
        ' With no rows the result stays False and MsgError is untouched, as in GrabarPDFyXML40.
        If oDatosFacturasPDF.HasRows Then
            oDatosFacturasPDF.Read()
            If oDatosFacturasPDF("Resultado") = "OK" Then
                Resultado = True
            Else
                Resultado = False
                MsgError = oDatosFacturasPDF("Codigo de error")
            End If
        End If
        ' Returns True only for a first row whose Resultado equals "OK".
        GrabarPDFyXML40PPD = Resultado
    End Function

#End Region

#Region "Regrabar"

    ''' <summary>
    ''' Sends the credit note's voucher-level values to sp_RegrabarDatosComprobanteNDC40 in one
    ''' call: the NotaDeCredito key followed by 22 values. All eight Object or Decimal groups are
    ''' cleaned by the ValidaNulos helpers before binding.
    ''' </summary>
    Public Function RegrabarDatosComprobanteNDC40(ByVal BDD As String, ByVal SVR As String,
                                                    ByVal NotaDeCredito As Integer,
                                                    ByVal version As Object, ByVal serie As Object,
                                                    ByVal folio As Object, ByVal fecha As Object,
                                                    ByVal sello As Object, ByVal formaDePago As Object,
                                                    ByVal noCertificado As Object, ByVal Certificado As Object,
                                                    ByVal condicionesDePago As Object, ByVal subtotal As Decimal,
                                                    ByVal descuento As Decimal, ByVal TipoCambio As Object,
                                                    ByVal Moneda As Object, ByVal total As Decimal,
                                                    ByVal ImporteEnLetra As Object, ByVal tipoDeComprobante As Object,
                                                    ByVal Exportacion As Object, ByVal metodoDePago As Object,
                                                    ByVal lugarExpedicion As Object, ByVal Confirmacion As Object,
                                                    ByVal TotalDeImpuestosRetenidos As Decimal, ByVal TotalDeImpuestosTrasladados As Decimal
                                                    ) As OleDb.OleDbDataReader
        RegrabarDatosComprobanteNDC40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The procedure receives 23 parameters in total, and their order here defines their
        ' positions.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosComprobanteNDC40")
        oComandoCFDI.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        ' The Object fields use ValidaNulosCampoA with flag True, except folio, which goes through
        ' ValidaNulosCampoN with flag False.
        oComandoCFDI.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(version, True))
        oComandoCFDI.Parameters.AddWithValue("@serie", oProcGenerales.ValidaNulosCampoA(serie, True))
        ' folio is typed Object but handled by the same helper as the Decimal amounts. TipoCambio,
        ' although it may hold a number, goes through ValidaNulosCampoA. The helper chosen for
        ' each field is part of how its value reaches the procedure.
        oComandoCFDI.Parameters.AddWithValue("@folio", oProcGenerales.ValidaNulosCampoN(folio, False))
        oComandoCFDI.Parameters.AddWithValue("@fecha", oProcGenerales.ValidaNulosCampoA(fecha, True))
        oComandoCFDI.Parameters.AddWithValue("@sello", oProcGenerales.ValidaNulosCampoA(sello, True))
        oComandoCFDI.Parameters.AddWithValue("@formaDePago", oProcGenerales.ValidaNulosCampoA(formaDePago, True))
        oComandoCFDI.Parameters.AddWithValue("@noCertificado", oProcGenerales.ValidaNulosCampoA(noCertificado, True))
        oComandoCFDI.Parameters.AddWithValue("@Certificado", oProcGenerales.ValidaNulosCampoA(Certificado, True))
        oComandoCFDI.Parameters.AddWithValue("@condicionesDePago", oProcGenerales.ValidaNulosCampoA(condicionesDePago, True))
        oComandoCFDI.Parameters.AddWithValue("@subtotal", oProcGenerales.ValidaNulosCampoN(subtotal, False))
        oComandoCFDI.Parameters.AddWithValue("@descuento", oProcGenerales.ValidaNulosCampoN(descuento, False))
        oComandoCFDI.Parameters.AddWithValue("@TipoCambio", oProcGenerales.ValidaNulosCampoA(TipoCambio, True))
        oComandoCFDI.Parameters.AddWithValue("@Moneda", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        oComandoCFDI.Parameters.AddWithValue("@total", oProcGenerales.ValidaNulosCampoN(total, False))
        oComandoCFDI.Parameters.AddWithValue("@ImporteEnLetra", oProcGenerales.ValidaNulosCampoA(ImporteEnLetra, True))
        oComandoCFDI.Parameters.AddWithValue("@tipoDeComprobante", oProcGenerales.ValidaNulosCampoA(tipoDeComprobante, True))
        oComandoCFDI.Parameters.AddWithValue("@Exportacion", oProcGenerales.ValidaNulosCampoA(Exportacion, True))
        oComandoCFDI.Parameters.AddWithValue("@metodoDePago", oProcGenerales.ValidaNulosCampoA(metodoDePago, True))
        oComandoCFDI.Parameters.AddWithValue("@lugarExpedicion", oProcGenerales.ValidaNulosCampoA(lugarExpedicion, True))
        oComandoCFDI.Parameters.AddWithValue("@Confirmacion", oProcGenerales.ValidaNulosCampoA(Confirmacion, True))
        ' The arguments TotalDeImpuestosRetenidos and TotalDeImpuestosTrasladados are bound as
        ' @TotalImpuestosRetenidos and @TotalImpuestosTrasladados. Their order after @Confirmacion
        ' is what counts.
        oComandoCFDI.Parameters.AddWithValue("@TotalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(TotalDeImpuestosRetenidos, False))
        oComandoCFDI.Parameters.AddWithValue("@TotalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(TotalDeImpuestosTrasladados, False))

        AbrirConexion(oConexionCFDI)
        ' The reader is returned open, and the caller reads and closes it.
        RegrabarDatosComprobanteNDC40 = oComandoCFDI.ExecuteReader
    End Function

    Public Function RegrabarDatosEmisorNDC40(ByVal BDD As String, ByVal SVR As String,
                                           ByVal NotaDeCredito As Integer, ByVal Numero As Integer,
                                           ByVal rfc As Object, ByVal nombre As Object, ByVal RegimenFiscal As Object,
                                           ByVal FacAtrAdquiriente As Object
                                           ) As OleDb.OleDbDataReader
        RegrabarDatosEmisorNDC40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosEmisorNDC40")
        oComandoCFDI.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        ' Numero is an Integer sent through ValidaNulosCampoN with flag True. This differs from
        ' the False flag used for most numeric fields in this class.
        oComandoCFDI.Parameters.AddWithValue("@Emisor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        oComandoCFDI.Parameters.AddWithValue("@Emisor_rfc", oProcGenerales.ValidaNulosCampoA(rfc, True))
        oComandoCFDI.Parameters.AddWithValue("@Emisor_nombre", oProcGenerales.ValidaNulosCampoA(nombre, True))
        ' RegimenFiscal and FacAtrAdquiriente are converted with CStr before ValidaNulosCampoA, so
        ' the helper receives a String. For example, an Integer 12 arrives as "12". rfc and nombre
        ' are passed as the Objects received.
        oComandoCFDI.Parameters.AddWithValue("@Emisor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(CStr(RegimenFiscal), True))
        oComandoCFDI.Parameters.AddWithValue("@Emisor_FacAtrAdquiriente", oProcGenerales.ValidaNulosCampoA(CStr(FacAtrAdquiriente), True))
        AbrirConexion(oConexionCFDI)
        RegrabarDatosEmisorNDC40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends receiver values for a credit note to sp_RegrabarDatosReceptorNDC40, keyed by
    ''' NotaDeCredito. All text fields use ValidaNulosCampoA with flag True.
    ''' </summary>
    Public Function RegrabarDatosReceptorNDC40(ByVal BDD As String, ByVal SVR As String,
                                               ByVal NotaDeCredito As Integer, ByVal Numero As Integer,
                                               ByVal rfc As Object, ByVal nombre As Object,
                                               ByVal DomicilioFiscal As Object, ByVal ResidenciaFiscal As Object,
                                               ByVal NumRegIdTrib As Object, ByVal RegimenFiscal As Object,
                                               ByVal UsoCFDI As Object
                                               ) As OleDb.OleDbDataReader
        RegrabarDatosReceptorNDC40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosReceptorNDC40")
        oComandoCFDI.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        ' As with the issuer, the receiver's Integer Numero uses ValidaNulosCampoN with flag True.
        oComandoCFDI.Parameters.AddWithValue("@Receptor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        oComandoCFDI.Parameters.AddWithValue("@Receptor_rfc", oProcGenerales.ValidaNulosCampoA(rfc, True))
        oComandoCFDI.Parameters.AddWithValue("@Receptor_nombre", oProcGenerales.ValidaNulosCampoA(nombre, True))
        ' DomicilioFiscal is bound as @Receptor_codigoPostal and ResidenciaFiscal as
        ' @Receptor_pais, so argument names and parameter names do not match for these two.
        oComandoCFDI.Parameters.AddWithValue("@Receptor_codigoPostal", oProcGenerales.ValidaNulosCampoA(DomicilioFiscal, True))
        oComandoCFDI.Parameters.AddWithValue("@Receptor_pais", oProcGenerales.ValidaNulosCampoA(ResidenciaFiscal, True))
        oComandoCFDI.Parameters.AddWithValue("@Receptor_NumRegIdTrib", oProcGenerales.ValidaNulosCampoA(NumRegIdTrib, True))
        ' RegimenFiscal is passed without the CStr conversion used for the issuer's RegimenFiscal.
        oComandoCFDI.Parameters.AddWithValue("@Receptor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(RegimenFiscal, True))
        oComandoCFDI.Parameters.AddWithValue("@Receptor_UsoCFDI", oProcGenerales.ValidaNulosCampoA(UsoCFDI, True))
        AbrirConexion(oConexionCFDI)
        RegrabarDatosReceptorNDC40 = oComandoCFDI.ExecuteReader
    End Function
    ''' <summary>
    ''' Sends the two tax totals for the record identified by the quartet to
    ''' sp_RegrabarDatosTotalImpuestos40. Both use ValidaNulosCampoN with flag False.
    ''' </summary>
    Public Function RegrabarDatosTotalImpuestos40(ByVal BDD As String, ByVal SVR As String,
                                       ByVal Almacen As Integer, ByVal Caja As Integer,
                                       ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                       ByVal totalImpuestosRetenidos As Decimal,
                                       ByVal totalImpuestosTrasladados As Decimal
                                       ) As OleDb.OleDbDataReader
        RegrabarDatosTotalImpuestos40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' This call carries only the totals. The voucher-level totals for a credit note travel
        ' instead inside RegrabarDatosComprobanteNDC40.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosTotalImpuestos40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' For example, retained 16 and transferred 160 are sent as two separate Decimal values;
        ' this function computes no total.
        oComandoCFDI.Parameters.AddWithValue("@totalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(totalImpuestosRetenidos, False))
        oComandoCFDI.Parameters.AddWithValue("@totalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(totalImpuestosTrasladados, False))

        AbrirConexion(oConexionCFDI)
        RegrabarDatosTotalImpuestos40 = oComandoCFDI.ExecuteReader
    End Function
    ''' <summary>
    ''' Credit-note counterpart of GrabarDatosComplementoTFD40. It sends the same nine
    ''' ValidaNulosCampoA fields with flag False, plus CodigoQR, keyed by NotaDeCredito.
    ''' </summary>
    Public Function RegrabarDatosComplementoTFDNDC40(ByVal BDD As String, ByVal SVR As String,
                                                       ByVal NotaDeCredito As Integer, ByVal Version As String,
                                                       ByVal UUID As String, ByVal FechaTimbrado As String,
                                                       ByVal RfcProvCertif As String, ByVal Leyenda As String,
                                                       ByVal SelloCFD As Object, ByVal NoCertificadoSAT As Object,
                                                       ByVal SelloSAT As Object, ByVal CodigoQR As Object,
                                                       ByVal CadenaOriginal As Object
                                                       ) As OleDb.OleDbDataReader
        ' The return slot starts as Nothing, as in the other reader-returning functions.
        RegrabarDatosComplementoTFDNDC40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The procedure name carries NDC, which is what separates it from the record-keyed
        ' complement procedure.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosComplementoTFDNDC40")
        oComandoCFDI.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        oComandoCFDI.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, False))
        oComandoCFDI.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, False))
        oComandoCFDI.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado, False))
        oComandoCFDI.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif, False))
        oComandoCFDI.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda, False))
        oComandoCFDI.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD, False))
        oComandoCFDI.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT, False))
        oComandoCFDI.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT, False))
        ' CodigoQR is an Object added raw, so its OleDb type follows the runtime value, for
        ' example a Byte array or a String.
        oComandoCFDI.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        oComandoCFDI.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal, False))
        AbrirConexion(oConexionCFDI)
        RegrabarDatosComplementoTFDNDC40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends concept values for the record to sp_RegrabarDatosConceptos40, keyed only by the
    ''' quartet. There is no Secuencia argument, so the quartet is the only key this call provides.
    ''' </summary>
    Public Function RegrabarDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                         ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal cantidad As Decimal,
                                         ByVal unidad As Object, ByVal noIdentificacion As Object,
                                         ByVal descripcion As Object, ByVal valorUnitario As Decimal,
                                         ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal
                                         ) As OleDb.OleDbDataReader
        RegrabarDatosConceptos40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' Parameters follow the quartet in the signature's order, ending with @IR_importe and
        ' @IT_importe.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosConceptos40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' Decimal fields use ValidaNulosCampoN with flag False. unidad, noIdentificacion,
        ' descripcion and cuentaPredial use ValidaNulosCampoA with flag True.
        oComandoCFDI.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cantidad, False))
        oComandoCFDI.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(unidad, True))
        oComandoCFDI.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(noIdentificacion, True))
        oComandoCFDI.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(descripcion, True))
        oComandoCFDI.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(valorUnitario, False))
        oComandoCFDI.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        ' cuentaPredial travels inside this call, whereas in the Grabar region it has its own
        ' function, GrabarDatosCuentaPredial40.
        oComandoCFDI.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cuentaPredial, True))
        oComandoCFDI.Parameters.AddWithValue("@IR_importe", oProcGenerales.ValidaNulosCampoN(IR_Importe, False))
        oComandoCFDI.Parameters.AddWithValue("@IT_importe", oProcGenerales.ValidaNulosCampoN(IT_Importe, False))
        AbrirConexion(oConexionCFDI)
        RegrabarDatosConceptos40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends one IA entry for the record to sp_RegrabarDatosInformacionAduanera40. The parameters
    ''' are the quartet, SecuenciaIA, IANumero, IAFecha and IAAduana, eight in all.
    ''' </summary>
    Public Function RegrabarDatosInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                         ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object,
                                         ByVal IAAduana As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal
                                         ) As OleDb.OleDbDataReader
        RegrabarDatosInformacionAduanera40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' Only the eight parameters added below reach the procedure.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosInformacionAduanera40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' SecuenciaIA is an Integer added raw; it selects which IA entry of the record these
        ' values belong to.
        oComandoCFDI.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        ' IANumero, IAFecha and IAAduana are Objects passed through ValidaNulosCampoA with flag
        ' True. IAFecha therefore goes through the same helper as the text fields rather than a
        ' date conversion.
        oComandoCFDI.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        oComandoCFDI.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        oComandoCFDI.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
        AbrirConexion(oConexionCFDI)
        RegrabarDatosInformacionAduanera40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends a part's values to sp_RegrabarDatosParte40, keyed by the quartet and SecuenciaP. Its
    ''' parameter names carry a P prefix, unlike those of GrabarDatosParte40, and it sends no
    ''' ClaveProdServ.
    ''' </summary>
    Public Function RegrabarDatosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                         ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal, ByVal PUnidad As Object,
                                         ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal,
                                         ByVal PImporte As Decimal
                                         ) As OleDb.OleDbDataReader
        RegrabarDatosParte40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The six value parameters follow @SecuenciaP in signature order.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosParte40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' SecuenciaP is an Integer added raw, identifying the part within the record.
        oComandoCFDI.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        ' PCantidad, PValorUnitario and PImporte use ValidaNulosCampoN with flag False. The three
        ' text fields use ValidaNulosCampoA with flag True.
        oComandoCFDI.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
        oComandoCFDI.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        oComandoCFDI.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        oComandoCFDI.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        oComandoCFDI.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
        oComandoCFDI.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte, False))
        AbrirConexion(oConexionCFDI)
        RegrabarDatosParte40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends one IA entry of one part to sp_RegrabarDatosPInformacionAduanera40. Both SecuenciaP
    ''' and SecuenciaIA go with the quartet, so each call must supply the pair.
    ''' </summary>
    Public Function RegrabarDatosPInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                         ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object,
                                         ByVal IAAduana As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal
                                         ) As OleDb.OleDbDataReader
        RegrabarDatosPInformacionAduanera40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' The nine parameters added below are the quartet, the two sequence numbers and the three
        ' IA fields.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosPInformacionAduanera40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' SecuenciaP is added before SecuenciaIA, and under positional binding the procedure must
        ' expect them in that order.
        oComandoCFDI.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        oComandoCFDI.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        oComandoCFDI.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        oComandoCFDI.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        oComandoCFDI.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
        AbrirConexion(oConexionCFDI)
        RegrabarDatosPInformacionAduanera40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends one tax row to sp_RegrabarDatosImpuestosRT40, keyed by the quartet, Secuencia and
    ''' SecuenciaRT. It sends fewer fields than GrabarDatosImpuestosRT40: there are no Base,
    ''' TipoFactor, ClaveImpuesto or Porcentaje parameters.
    ''' </summary>
    Public Function RegrabarDatosImpuestosRT40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer,
                                         ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal SecuenciaRT As Integer, ByVal TipoDeImpuesto As String,
                                         ByVal impuesto As Object, ByVal tasa As Decimal, ByVal importe As Decimal
                                         ) As OleDb.OleDbDataReader
        RegrabarDatosImpuestosRT40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        ' Ten parameters follow, in the order the procedure must expect them.
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosImpuestosRT40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComandoCFDI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' SecuenciaRT is added after Secuencia; the two together place the tax row.
        oComandoCFDI.Parameters.AddWithValue("@SecuenciaRT", SecuenciaRT)
        oComandoCFDI.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oComandoCFDI.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        oComandoCFDI.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa, False))
        ' importe is sent through ValidaNulosCampoN with flag True, while tasa here and importe in
        ' GrabarDatosImpuestosRT40 use False.
        oComandoCFDI.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, True))
        AbrirConexion(oConexionCFDI)
        RegrabarDatosImpuestosRT40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends the record's Adenda to sp_RegrabarDatosAdenda40, using the same quartet and helper
    ''' flag as GrabarDatosAdenda40.
    ''' </summary>
    Public Function RegrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String,
                                                 ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                                 ByVal Adenda As Object
                                                 ) As OleDb.OleDbDataReader
        RegrabarDatosAdenda40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosAdenda40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' Adenda goes through ValidaNulosCampoA with flag True, matching the Grabar version.
        oComandoCFDI.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
        AbrirConexion(oConexionCFDI)
        RegrabarDatosAdenda40 = oComandoCFDI.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends the record's XML to sp_RegrabarDatosXML40, keyed by the quartet. Like
    ''' GrabarDatosXML40, it passes XML without a ValidaNulos call.
    ''' </summary>
    Public Function RegrabarDatosXML40(ByVal BDD As String, ByVal SVR As String,
                                       ByVal Almacen As Integer, ByVal Caja As Integer,
                                       ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                       ByVal XML As Object) As OleDb.OleDbDataReader
        RegrabarDatosXML40 = Nothing
        Dim oConexionCFDI As New OleDbConnection
        Dim oComandoCFDI As New OleDbCommand
        oConexionCFDI = Nothing
        oComandoCFDI = Nothing
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR
        PrepararConexion(oConexionCFDI)
        PrepararComandoPA(oConexionCFDI, oComandoCFDI, "sp_RegrabarDatosXML40")
        oComandoCFDI.Parameters.AddWithValue("@Almacen", Almacen)
        oComandoCFDI.Parameters.AddWithValue("@Caja", Caja)
        oComandoCFDI.Parameters.AddWithValue("@Operacion", Operacion)
        oComandoCFDI.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' The parameter type follows the runtime value of XML, so callers of both XML functions
        ' should pass the same kind of value.
        oComandoCFDI.Parameters.AddWithValue("@XML", XML)
        AbrirConexion(oConexionCFDI)
        ' The returned reader belongs to the caller, like every other reader returned by this
        ' class.
        RegrabarDatosXML40 = oComandoCFDI.ExecuteReader
    End Function
#End Region

End Class
End Namespace
