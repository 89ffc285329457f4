' Most methods follow one fixed sequence. They copy BDD and SVR into gBDD and gSVR, let
' PrepararConexion fill an unopened connection, and let PrepararComandoPA bind a command to it
' under a procedure name. Then they add the arguments in positional order, open the connection
' through AbrirConexion and execute. Lookups and most writes hand the caller an open
' OleDbDataReader, GrabarPDFyXML40PPD runs ExecuteNonQuery and returns a Boolean,
' DSConsultarInformacion40 fills a DataSet through adapters, and TSGrabarFactura40 groups eight
' writes under one transaction. Rows are addressed by one of three keys: Almacen, Caja, Operacion
' and Consecutivo; Credito and NumeroDeAbono; or Cliente and NumeroDePago. The key a method sends
' must match the one its procedure expects, because nothing in this class checks it.
Imports System.Data
Imports System.Data.OleDb

Namespace clsAVI7N
''' <summary>
''' Data access for version 4.0 vouchers and for the payment receipts of instalment credits (the PPD
''' methods). Each method runs one or more stored procedures through the OLE DB provider and takes
''' BDD and SVR on every call instead of holding a connection between calls.
''' </summary>
Public Class clsMantCFDI40PPD
    ''' <summary>
    ''' Returns an open reader over sp_DatosComprobante40 for one voucher. The voucher is identified
    ''' by Almacen, Caja, Operacion and Consecutivo. The caller owns the reader and must close it.
    ''' Closing the reader also closes the connection this method opens. The other
    ''' reader-returning methods in this class never close the connection they open.
    ''' </summary>
    Public Function ConsultaDatosComprobante40ACOC(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        ' The connection is only constructed here. This method sets nothing on it itself, so
        ' PrepararConexion and AbrirConexion are the only calls that act on it before the reader
        ' takes it over through CommandBehavior.CloseConnection.
        Dim oConexion As New OleDbConnection
        ' The command is created bare as well. PrepararComandoPA receives it together with the
        ' connection, so the command must not be given parameters or executed before that call.
        Dim oCommand As New OleDbCommand
        ' gBDD and gSVR are not declared in this class. Every method assigns them before calling
        ' PrepararConexion, so no call depends on values left behind by an earlier call.
        gBDD = BDD
        gSVR = SVR
        ' PrepararConexion runs after both globals are set and before PrepararComandoPA, which is
        ' handed this same oConexion. Swapping the two calls would give PrepararComandoPA a
        ' connection that PrepararConexion has not yet prepared.
        PrepararConexion(oConexion)
        ' The procedure name string must match the database exactly. A wrong name is only detected
        ' at ExecuteReader, after the connection has already been opened.
        PrepararComandoPA(oConexion, oCommand, "sp_DatosComprobante40")
        ' The OLE DB provider binds stored procedure parameters by position, not by name. The
        ' AddWithValue calls must stay in the procedure's declared order, and the @ names act only
        ' as labels. The same rule holds for every method in this class.
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        ' Operacion is a Long, so AddWithValue infers an eight-byte integer parameter for it.
        ' Almacen, Caja and Consecutivo are Integer and go as four-byte integers, and the
        ' procedure's declared types must accept both widths.
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConexion)
        ' The connection must be open before ExecuteReader runs. Adding parameters does not need
        ' an open connection, so AbrirConexion can stay just before this call.
        Return oCommand.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Finds a voucher by folio and series instead of by the four-part key. Serie has no declared
    ''' type, so AddWithValue infers the OLE DB type from the runtime value the caller passes.
    ''' </summary>
    Public Function ConsultaDatosComprobante40FS(ByVal BDD As String, ByVal SVR As String, ByVal Folio As Long, ByVal Serie As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' sp_DatosComprobante40FS takes two positional arguments, Folio first and Serie second. It
        ' does not receive any part of the four-value operation key.
        PrepararComandoPA(oConexion, oCommand, "sp_DatosComprobante40FS")
        oCommand.Parameters.AddWithValue("@Folio", Folio)
        ' No oProcGenerales helper wraps Serie, unlike the text fields in the write methods.
        ' Whatever value arrives, DBNull.Value included, is exactly what the procedure receives.
        oCommand.Parameters.AddWithValue("@Serie", Serie)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns all concepts of one operation. Unlike ConsultaDatosConcepto40, it takes no
    ''' Consecutivo, so the procedure gets three positional arguments.
    ''' </summary>
    Public Function ConsultaDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' The three positional slots are Almacen, Caja and Operacion. A caller that needs a single
        ' concept should use ConsultaDatosConcepto40, which sends Consecutivo as a fourth value,
        ' rather than filtering this result.
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosConceptos40ACO")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns one concept, selected by its Consecutivo within the operation.
    ''' </summary>
    Public Function ConsultaDatosConcepto40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' These are the same four positional values, in the same order, as
        ' ConsultaDatosComprobante40ACOC, so a caller can reuse one key tuple for the voucher
        ' lookup and for this one.
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosConcepto40ACO")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns customs data for every concept of one operation.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduanera40XACO(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' These are three positional arguments, the same triple as ConsultaDatosConceptos40. Both
        ' operation-level lookups can therefore be driven from one operation key.
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosInformacionAduanera40XACO")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns customs data for one concept, selected by Consecutivo.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduanera40XACOS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' This adds Consecutivo as the fourth argument, and
        ' ConsultaDatosInformacionAduanera40XACOSS extends the list again with SecuenciaIA. The
        ' three concept-level customs lookups thus send three, four and five values, each list a
        ' prefix of the next.
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosInformacionAduanera40XACOS")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' This is the narrowest of the three concept-level customs lookups. It sends the four-value
    ''' operation key plus SecuenciaIA as five positional arguments to
    ''' sp_ConsultaDatosInformacionAduanera40XACOSS. Like its siblings, it returns an open reader
    ''' that the caller must close.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduanera40XACOSS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosInformacionAduanera40XACOSS")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' SecuenciaIA fills the fifth and last slot. The first four values match
        ' ConsultaDatosInformacionAduanera40XACOS exactly, so this line is the only difference
        ' between the two argument lists.
        oCommand.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Returns the parts of one concept.
    ''' </summary>
    Public Function ConsultaDatosConceptosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' The key is the same as in ConsultaDatosConcepto40, four values in the same order, but it
        ' goes to a different procedure.
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosConceptosParte40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns one part of a concept, selected by SecuenciaP.
    ''' </summary>
    Public Function ConsultaDatosConceptoParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosConceptoParte40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' SecuenciaP fills the fifth slot, so the same five values can be passed unchanged to
        ' ConsultaDatosInformacionAduaneraP40 for that part's customs data.
        oCommand.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns the customs data of one part, keyed by the concept and SecuenciaP.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosInformacionAduaneraP40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' These are the same five positional values, in the same order, as ConsultaDatoParte40.
        ' The two calls differ only in procedure name.
        oCommand.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns a single customs entry of a part. SecuenciaIA is added after SecuenciaP as the sixth
    ''' argument.
    ''' </summary>
    Public Function ConsultaDatoInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatoInformacionAduaneraP40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oCommand.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        ' The six positions are Almacen, Caja, Operacion, Consecutivo, SecuenciaP and SecuenciaIA.
        ' This is the longest argument list among the read methods in this class.
        oCommand.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns the tax lines of one concept.
    ''' </summary>
    Public Function ConsultaDatosImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' These are four positional arguments, the concept key. No sequence number follows, so
        ' every tax line of that concept is requested at once.
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosImpuestosTR40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns one tax line of a concept, selected by Secuencia.
    ''' </summary>
    Public Function ConsultaDatoImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Secuencia As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatoImpuestosTR40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' Secuencia is the fifth argument here, the position where the part methods put
        ' SecuenciaP. The labels differ, but the provider binds by position.
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns all complements of one operation.
    ''' </summary>
    Public Function ConsultaDatosComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' This is operation-level like the concepts and customs lookups: three arguments and no
        ' Consecutivo.
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosComplemento40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns the complement of one voucher, selected by Consecutivo.
    ''' </summary>
    Public Function ConsultaDatoComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatoComplemento40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        ' Adding Consecutivo narrows the request to one complement. The four values and their
        ' order are the same ones ConsultaDatoXML40 and ConsultaDatoAdendas40 send.
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns all addenda of one operation.
    ''' </summary>
    Public Function ConsultaDatosAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' Complements, addenda and concepts share this three-argument form, so one operation
        ' triple serves all of their plural lookups.
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatosAdendas40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns the addendum of one voucher, selected by Consecutivo.
    ''' </summary>
    Public Function ConsultaDatoAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatoAdendas40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        ' These four arguments match the key that GrabarDatosAdenda40 and RegrabarDatosAdenda40
        ' send ahead of the addendum text, so a read after either write can reuse the same values.
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns the stored XML of one voucher.
    ''' </summary>
    Public Function ConsultaDatoXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' sp_ConsultaDatoXML40 receives only the voucher key, with the same four values in the
        ' same order as GrabarDatosXML40 and RegrabarDatosXML40.
        PrepararComandoPA(oConexion, oCommand, "sp_ConsultaDatoXML40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Builds the DataSet used to print one payment receipt. It fills these tables: Generales,
    ''' DatosCredito, Factura, Relacionados, Almacen, Cliente, PagYDocRel, ImpuestosDR and
    ''' ImpuestosP. Each Using block opens its own connection from the connection string prepared on
    ''' oConexion; oConexion itself is never opened. The DataSet is returned whether or not any
    ''' table has rows.
    ''' </summary>
    Public Function DSConsultarInformacion40(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As DataSet
        ' Tables appear in ds.Tables in the order of the Fill calls below. Code that reads them by
        ' index depends on that order and on each procedure actually returning a result set.
        Dim ds As New DataSet
        ' Both default to 0 and change only when DatosCredito yields a first row.
        Dim Almacen, Caja As Integer
        Dim Operacion As Long
        Dim oConexion As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' DataAdapter.Fill opens a closed connection and closes it again when done. That is why
        ' none of these blocks calls Open.
        Using CXNDatos40 As New OleDbConnection(ConnectionString:=oConexion.ConnectionString)
            ' One adapter serves the four Fills in this block, and SelectCommand always points at
            ' the same CMD object. Each reassignment re-points it to that one command, whose
            ' CommandText changes while its parameters carry over.
            Dim DP As New OleDbDataAdapter
            ' The 60-second timeout applies to each Fill on its own. A slow database can therefore
            ' make this method run several times that long in total.
            Dim CMD As New OleDbCommand With {
                .Connection = CXNDatos40,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_ConsultaDatosGenerales"
            }
            ' sp_ConsultaDatosGenerales runs with no arguments because nothing has been added to
            ' the command yet. Keep it first, or it will inherit the credit parameters.
            DP.SelectCommand = CMD
            ' If a procedure returns more than one result set, Fill adds the extra ones as tables
            ' with a numeric suffix, such as Generales1. Callers that look tables up by name see
            ' only the first set under that name.
            DP.Fill(ds, "Generales")

            ' Parameters pile up on this one command and are never cleared.
            ' sp_ConsultaCuentasPorCobrarXCredito gets @Credito. sp_ReporteDeFacturacion40PPD and
            ' sp_ReporteDeUUIDRelacionados40PPD both get @Credito and then @NumeroDeAbono. Moving
            ' a Fill or adding a parameter earlier changes what every later procedure in this
            ' block receives.
            CMD.CommandText = "sp_ConsultaCuentasPorCobrarXCredito"
            CMD.Parameters.AddWithValue("@Credito", Credito)
            DP.SelectCommand = CMD
            ' Fill creates the DatosCredito table only if the procedure returns a result set. That
            ' is why the row check further down tests Contains before reading Rows.Count.
            DP.Fill(ds, "DatosCredito")

            CMD.CommandText = "sp_ReporteDeFacturacion40PPD"
            CMD.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            DP.SelectCommand = CMD
            DP.Fill(ds, "Factura")

            ' Nothing is added here, so this procedure receives the same two positional arguments
            ' as the Factura step: @Credito, then @NumeroDeAbono.
            CMD.CommandText = "sp_ReporteDeUUIDRelacionados40PPD"
            DP.SelectCommand = CMD
            DP.Fill(ds, "Relacionados")

            ' By this point each Fill has already returned the connection to its closed state.
            ' Dispose releases the command, and End Using then disposes CXNDatos40.
            CMD.Dispose()
        End Using
        ' Secuencia stays 0 and is the value sent as @Secuencia to both tax report procedures
        ' below.
        Dim Secuencia = 0
        ' Warehouse, till and operation come only from the first row of DatosCredito. If the table
        ' has no rows, they keep their default of 0, and sp_DatosAlmacen is then called with
        ' @Almacen = 0.
        If ds.Tables.Contains("DatosCredito") AndAlso ds.Tables("DatosCredito").Rows.Count > 0 Then
            ' The trimmed text goes back into a numeric variable through late conversion. A field
            ' holding " 12 " becomes 12. A DBNull field becomes an empty string, and converting
            ' that throws InvalidCastException.
            Almacen = ds.Tables("DatosCredito").Rows(0).Item("Almacen").ToString.Trim
            Caja = ds.Tables("DatosCredito").Rows(0).Item("Caja").ToString.Trim
            ' Operacion is a Long, so the trimmed text must parse within the Long range; "12"
            ' becomes 12L. Text that is not a number throws InvalidCastException here, after the
            ' first four tables are already in ds.
            Operacion = ds.Tables("DatosCredito").Rows(0).Item("Operacion").ToString.Trim
        End If

        ' This block uses a new connection and a new command, so none of the parameters from the
        ' first block are sent here. Each later block starts empty in the same way.
        Using CXNDatos40 As New OleDbConnection(ConnectionString:=oConexion.ConnectionString)
            ' A fresh adapter and command are built here. sp_DatosAlmacen receives exactly one
            ' argument: the Almacen taken from DatosCredito, or 0.
            Dim DP As New OleDbDataAdapter
            Dim CMD As New OleDbCommand With {
                .Connection = CXNDatos40,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_DatosAlmacen"
            }
            CMD.Parameters.AddWithValue("@Almacen", Almacen)
            DP.SelectCommand = CMD
            DP.Fill(ds, "Almacen")

        End Using

        Using CXNDatos40 As New OleDbConnection(ConnectionString:=oConexion.ConnectionString)
            Dim DP As New OleDbDataAdapter
            Dim CMD As New OleDbCommand With {
                .Connection = CXNDatos40,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_DatosCliente"
            }
            ' Cliente comes from the caller's argument. DatosCredito plays no part in this step.
            CMD.Parameters.AddWithValue("@Cliente", Cliente)
            DP.SelectCommand = CMD
            DP.Fill(ds, "Cliente")
            CMD.Dispose()
        End Using
        ' Sends four arguments in this order: @Cliente, @NumeroDePago, @Credito, @NumeroDeAbono.
        Using CXNDatos40 As New OleDbConnection(ConnectionString:=oConexion.ConnectionString)
            Dim DP As New OleDbDataAdapter
            Dim CMD As New OleDbCommand With {
                .Connection = CXNDatos40,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_ReporteDePagoYDoctosRelacionados40PPD"
            }
            CMD.Parameters.AddWithValue("@Cliente", Cliente)
            CMD.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
            CMD.Parameters.AddWithValue("@Credito", Credito)
            CMD.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            DP.SelectCommand = CMD
            ' PagYDocRel is the only table filled with all four caller arguments. The other
            ' procedures receive none, one, two or three of them.
            DP.Fill(ds, "PagYDocRel")
            CMD.Dispose()
        End Using
        ' Sends @Cliente, @NumeroDePago and @Secuencia = 0. The command is then reused for
        ' ImpuestosP.
        Using CXNDatos40 As New OleDbConnection(ConnectionString:=oConexion.ConnectionString)
            Dim DP As New OleDbDataAdapter
            Dim CMD As New OleDbCommand With {
                .Connection = CXNDatos40,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_ReporteDeImpuestosDRFacturacion40PPD"
            }
            CMD.Parameters.AddWithValue("@Cliente", Cliente)
            CMD.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
            CMD.Parameters.AddWithValue("@Secuencia", Secuencia)
            DP.SelectCommand = CMD
            ' ImpuestosDR and ImpuestosP are requested by Cliente and NumeroDePago, not by Credito
            ' and NumeroDeAbono. This is the same pair the tax write methods in this class send.
            DP.Fill(ds, "ImpuestosDR")

            ' Nothing new is added, so ImpuestosP receives exactly the three arguments sent for
            ' ImpuestosDR: @Cliente, @NumeroDePago and @Secuencia = 0.
            CMD.CommandText = "sp_ReporteDeImpuestosPFacturacion40PPD"
            DP.SelectCommand = CMD
            DP.Fill(ds, "ImpuestosP")

            CMD.Dispose()
        End Using
        ' If any Fill throws, the exception leaves the method and the partly filled DataSet is
        ' never returned to the caller.
        Return ds
    End Function

    ''' <summary>
    ''' Creates the receipt voucher for one credit payment. The receipt write methods key rows by
    ''' the pair Credito and NumeroDeAbono, while the tax write methods key rows by Cliente and
    ''' NumeroDePago.
    ''' </summary>
    Public Function GrabarDatosComprobante40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' There are two positional arguments, Credito then NumeroDeAbono. The procedure runs
        ' inside ExecuteReader, and any result set it produces is what the caller reads back.
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosComprobante40PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Writes one concept line of a receipt. The untyped text arguments go through
    ''' ValidaNulosCampoA. The Decimal arguments cannot hold Nothing, so a caller with no amount
    ''' passes 0.
    ''' </summary>
    Public Function GrabarDatosConcepto40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer, ByVal ClaveProdServ As Object, ByVal Cantidad As Decimal,
                                       ByVal ClaveUnidad As Object, ByVal Descripcion As Object, ByVal ValorUnitario As Decimal, ByVal Importe As Decimal, ByVal ObjetoImp As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosConcepto40PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ' Secuencia follows the receipt key as the third positional argument, ahead of all field
        ' data.
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCommand.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(ClaveProdServ, False))
        ' Numeric fields go through ValidaNulosCampoN and untyped fields through
        ' ValidaNulosCampoA. The second argument is False for ClaveProdServ, Cantidad,
        ' ValorUnitario, Importe and ObjetoImp, and True for ClaveUnidad and Descripcion.
        oCommand.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(Cantidad, False))
        oCommand.Parameters.AddWithValue("@ClaveUnidad", oProcGenerales.ValidaNulosCampoA(ClaveUnidad, True))
        oCommand.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        oCommand.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(ValorUnitario, False))
        oCommand.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        ' ObjetoImp is the ninth and last positional argument.
        oCommand.Parameters.AddWithValue("@ObjetoImp", oProcGenerales.ValidaNulosCampoA(ObjetoImp, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Records one related document UUID together with its relation type. No return type is
    ''' declared, so the reader comes back typed as Object and must be cast to OleDbDataReader.
    ''' </summary>
    Public Function GrabarUUIDRelacionados40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, Secuencia As Integer, ByVal TipoDeRelacion As String, ByVal UUID As String)
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarUUIDRelacionados40PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ' There are five positional arguments: Credito, NumeroDeAbono, Secuencia, TipoDeRelacion
        ' and UUID. Secuencia lacks the ByVal keyword, but ByVal is the VB default, so it is still
        ' passed by value.
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCommand.Parameters.AddWithValue("@TipoDeRelacion", oProcGenerales.ValidaNulosCampoA(TipoDeRelacion, False))
        ' TipoDeRelacion goes through the text helper with False and UUID with True, although both
        ' are declared String.
        oCommand.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Stores the stamp data of a voucher, keyed by Almacen, Caja, Operacion and Consecutivo.
    ''' RegrabarDatosComplementoTFD40PPD writes the same fields keyed by Credito and NumeroDeAbono
    ''' instead.
    ''' </summary>
    Public Function GrabarDatosComplementoTFD40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Version As String,
                                       ByVal UUID As String, ByVal FechaTimbrado As String, ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object,
                                       ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object, ByVal CodigoQR As Byte, ByVal CadenaOriginal As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosComplementoTFD40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        ' The four-value operation key comes first, then ten stamp fields, for fourteen positional
        ' arguments in all.
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oCommand.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, False))
        oCommand.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, False))
        ' FechaTimbrado is a String and is sent as text through the helper; no date parsing
        ' happens anywhere in this class.
        oCommand.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado, False))
        oCommand.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif, False))
        oCommand.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda, False))
        oCommand.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD, False))
        oCommand.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT, False))
        oCommand.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT, False))
        ' CodigoQR is declared as one Byte, not an array. Only a value from 0 to 255 can be
        ' passed, and AddWithValue maps it to an unsigned tiny integer parameter.
        oCommand.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        oCommand.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Writes one related-document row of a payment. It is the only write in this class that sends
    ''' both key pairs, Cliente with NumeroDePago and Credito with NumeroDeAbono, as its first four
    ''' positional arguments. Nine document fields follow, for thirteen values in all, and every
    ''' wrapped field, text or numeric, passes True as the helper's second argument.
    ''' </summary>
    Public Function GrabarDatosDoctoRelacionado40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal IdDocumento As Object,
                                                     ByVal Serie As Object, ByVal Folio As Object, ByVal MonedaDR As Object, ByVal EquivalenciaDR As Decimal, ByVal NumParcialidad As Integer, ByVal ImpSaldAnt As Decimal,
                                                     ByVal ImpPagado As Decimal, ByVal ImpSaldoInsoluto As Decimal, ByVal ObjetoImp As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosDoctoRelacionado40PPD")
        oCommand.Parameters.AddWithValue("@Cliente", Cliente)
        oCommand.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        oCommand.Parameters.AddWithValue("@IdDocumento", oProcGenerales.ValidaNulosCampoA(IdDocumento, True))
        oCommand.Parameters.AddWithValue("@Serie", oProcGenerales.ValidaNulosCampoA(Serie, True))
        oCommand.Parameters.AddWithValue("@Folio", oProcGenerales.ValidaNulosCampoA(Folio, True))
        oCommand.Parameters.AddWithValue("@MonedaDR", oProcGenerales.ValidaNulosCampoA(MonedaDR, True))
        ' EquivalenciaDR is a Decimal sent through ValidaNulosCampoN. It takes the ninth slot,
        ' right after MonedaDR.
        oCommand.Parameters.AddWithValue("@EquivalenciaDR", oProcGenerales.ValidaNulosCampoN(EquivalenciaDR, True))
        ' ImpSaldAnt, ImpPagado and ImpSaldoInsoluto go out under the labels @SaldoAnterior,
        ' @ImporteDeAbono and @SaldoInsoluto. Because binding is positional, their order here, not
        ' those labels, decides which procedure parameter each one fills.
        oCommand.Parameters.AddWithValue("@SaldoAnterior", oProcGenerales.ValidaNulosCampoN(ImpSaldAnt, True))
        oCommand.Parameters.AddWithValue("@ImporteDeAbono", oProcGenerales.ValidaNulosCampoN(ImpPagado, True))
        oCommand.Parameters.AddWithValue("@SaldoInsoluto", oProcGenerales.ValidaNulosCampoN(ImpSaldoInsoluto, True))
        oCommand.Parameters.AddWithValue("@ObjetoImp", oProcGenerales.ValidaNulosCampoA(ObjetoImp, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Writes a tax line of a related document, keyed by Cliente, NumeroDePago and Secuencia, as
    ''' eleven positional arguments. TipoDeImpuesto, TipoFactor and ClaveImpuesto skip
    ''' oProcGenerales, so their runtime value and type reach the procedure unchanged.
    ''' </summary>
    Public Function GrabarDatosImpuestosDRRT40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer, ByVal Secuencia As Integer, ByVal Base As Decimal, ByVal TipoDeImpuesto As String, ByVal impuesto As Object,
                                             ByVal TipoFactor As Object, ByVal tasa As Decimal, ByVal importe As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosImpuestosDRRT40PPD")
        oCommand.Parameters.AddWithValue("@Cliente", Cliente)
        oCommand.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        ' The tax row key is Cliente, NumeroDePago and Secuencia. DSConsultarInformacion40 sends
        ' the same Cliente and NumeroDePago pair to its two tax report procedures.
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCommand.Parameters.AddWithValue("@Base", oProcGenerales.ValidaNulosCampoN(Base, False))
        oCommand.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oCommand.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        oCommand.Parameters.AddWithValue("@TipoFactor", TipoFactor)
        ' tasa and importe occupy separate slots, and nothing here derives one from the other.
        ' With Base 100 and tasa 0.16, importe is still whatever the caller passed, not a computed
        ' 16.
        oCommand.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa, False))
        oCommand.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, False))
        oCommand.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        ' Porcentaje is an Integer but still goes through ValidaNulosCampoN, the helper used for
        ' the Decimal amounts.
        oCommand.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Writes a payment-level withheld tax. There is no Base, TipoFactor or tasa, so the procedure
    ''' receives eight arguments, against eleven in the two sibling methods.
    ''' </summary>
    Public Function GrabarDatosImpuestosRPRT40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer, ByVal Secuencia As Integer, ByVal TipoDeImpuesto As String, ByVal impuesto As Object,
                                         ByVal importe As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosImpuestosRPRT40PPD")
        oCommand.Parameters.AddWithValue("@Cliente", Cliente)
        oCommand.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' TipoDeImpuesto moves up to the fourth slot here because there is no Base. Code copied
        ' from the eleven-argument siblings must drop Base, TipoFactor and tasa entirely, not just
        ' relabel them.
        oCommand.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oCommand.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        oCommand.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, False))
        oCommand.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        oCommand.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Writes a payment-level transferred tax. It sends the same eleven arguments, in the same
    ''' order, as GrabarDatosImpuestosDRRT40PPD; only the procedure name differs.
    ''' </summary>
    Public Function GrabarDatosImpuestosTPRT40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer, ByVal Secuencia As Integer, ByVal Base As Decimal, ByVal TipoDeImpuesto As String,
                                         ByVal impuesto As Object, ByVal TipoFactor As Object, ByVal tasa As Decimal, ByVal importe As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosImpuestosTPRT40PPD")
        oCommand.Parameters.AddWithValue("@Cliente", Cliente)
        oCommand.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCommand.Parameters.AddWithValue("@Base", oProcGenerales.ValidaNulosCampoN(Base, False))
        oCommand.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oCommand.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        oCommand.Parameters.AddWithValue("@TipoFactor", TipoFactor)
        oCommand.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa, False))
        oCommand.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, False))
        oCommand.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        ' Porcentaje closes the list in all three tax writes: as the eleventh argument here and in
        ' GrabarDatosImpuestosDRRT40PPD, and as the eighth in GrabarDatosImpuestosRPRT40PPD.
        oCommand.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Records a customs entry for a receipt concept through sp_GrabarDatosIAXConcepto40PPD. It
    ''' sends four positional arguments: Credito, NumeroDeAbono, Secuencia and the customs number,
    ''' the last one through ValidaNulosCampoA with True.
    ''' </summary>
    Public Function GrabarDatosInformacionAduanera40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer, ByVal IANumeroDePedimento As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosIAXConcepto40PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCommand.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumeroDePedimento, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Writes one part line of a receipt concept. The arguments are added in a different order from
    ''' the signature: after the key and Secuencia come ClaveProdServ and NoIdentificacion, then
    ''' Cantidad, Unidad, Descripcion, ValorUnitario and Importe. Because binding is positional, the
    ''' procedure sees this added order, ten values in all, and a caller reading only the signature
    ''' must not assume otherwise.
    ''' </summary>
    Public Function GrabarDatosParte40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer, ByVal PCantidad As Decimal, ByVal PClaveProdServ As Object,
                                       ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosParte40PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCommand.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(PClaveProdServ, False))
        ' NoIdentificacion sits fifth, ahead of Cantidad, although the signature lists it after
        ' PUnidad.
        oCommand.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        oCommand.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
        oCommand.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        oCommand.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        oCommand.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
        oCommand.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(PImporte, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Writes the payment totals as thirteen positional values, all passed as given. Decimal
    ''' arguments are never Nothing, so a caller with no tax of a kind passes 0 for it.
    ''' </summary>
    Public Function GrabarDatosComplementoPagoTotales40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Version As Object,
                                          ByVal TotalRetencionesIVA As Decimal, ByVal TotalRetencionesISR As Decimal, ByVal TotalRetencionesIEPS As Decimal,
                                          ByVal TotalTrasladosBaseIVA16 As Decimal, ByVal TotalTrasladosImpuestoIVA16 As Decimal,
                                          ByVal TotalTrasladosBaseIVA8 As Decimal, ByVal TotalTrasladosImpuestoIVA8 As Decimal, ByVal TotalTrasladosBaseIVA0 As Decimal,
                                          ByVal TotalTrasladosImpuestoIVA0 As Decimal, ByVal TotalTrasladosBaseIVAExento As Decimal, ByVal MontoTotalPagos As Decimal) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosComplementoPagoTotales40PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ' From here on, the totals are added raw with no helper call. Each reaches the procedure
        ' as a Decimal parameter holding the caller's exact value; 1234.565 is not rounded here.
        oCommand.Parameters.AddWithValue("@TotalRetencionesIVA", TotalRetencionesIVA)
        oCommand.Parameters.AddWithValue("@TotalRetencionesISR", TotalRetencionesISR)
        oCommand.Parameters.AddWithValue("@TotalRetencionesIEPS", TotalRetencionesIEPS)
        oCommand.Parameters.AddWithValue("@TotalTrasladosBaseIVA16", TotalTrasladosBaseIVA16)
        oCommand.Parameters.AddWithValue("@TotalTrasladosImpuestoIVA16", TotalTrasladosImpuestoIVA16)
        oCommand.Parameters.AddWithValue("@TotalTrasladosBaseIVA8", TotalTrasladosBaseIVA8)
        oCommand.Parameters.AddWithValue("@TotalTrasladosImpuestoIVA8", TotalTrasladosImpuestoIVA8)
        oCommand.Parameters.AddWithValue("@TotalTrasladosBaseIVA0", TotalTrasladosBaseIVA0)
        oCommand.Parameters.AddWithValue("@TotalTrasladosImpuestoIVA0", TotalTrasladosImpuestoIVA0)
        oCommand.Parameters.AddWithValue("@TotalTrasladosBaseIVAExento", TotalTrasladosBaseIVAExento)
        ' MontoTotalPagos is the thirteenth and last positional argument.
        oCommand.Parameters.AddWithValue("@MontoTotalPagos", MontoTotalPagos)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Writes the payment data of a receipt, keyed by Cliente. FormaDePagoP, TipoCambioP and Monto
    ''' are added without going through oProcGenerales.
    ''' </summary>
    Public Function GrabarDatosComplementoPago40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal FechaPago As Object, ByVal FormaDePagoP As Object, ByVal Moneda As Object, ByVal TipoCambioP As Decimal, ByVal Monto As Decimal, ByVal NumOperacion As Object, ByVal RfcEmisorCtaOrd As Object,
                                                    ByVal Institucion As Object, ByVal CtaOrdenante As Object, ByVal RfcEmisorCtaBen As Object, ByVal CtaBeneficiario As Object, ByVal TipoCadPago As Object, ByVal CertPago As Object, ByVal CadPago As Object, ByVal SelloPago As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosComplementoPago40PPD")
        ' Cliente is the only key sent. Unlike the other receipt writes, this list carries no
        ' Credito or NumeroDeAbono, and it has eighteen positional values in all.
        oCommand.Parameters.AddWithValue("@Cliente", Cliente)
        ' FechaPago is cut by position from text laid out like "yyyy-MM-ddTHH:mm:ss". Characters 1
        ' to 10 become @FechaDelPago, character 11 (the separator) is dropped, and characters 12
        ' to 19 become @HoraDelPago. A text shorter than 12 characters gives an empty time.
        ' Because FechaPago has no declared type, Trim is late-bound, and a Nothing value throws
        ' before any parameter is added.
        oCommand.Parameters.AddWithValue("@FechaDelPago", Mid(FechaPago.trim, 1, 10))
        ' Mid takes at most eight characters from position 12, so any fraction or time zone after
        ' the seconds is dropped. Mid returns an empty string rather than throwing when the start
        ' lies past the end of the text.
        oCommand.Parameters.AddWithValue("@HoraDelPago", Mid(FechaPago.trim, 12, 8))
        oCommand.Parameters.AddWithValue("@FormaDePagop", FormaDePagoP)
        oCommand.Parameters.AddWithValue("@MonedaP", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        oCommand.Parameters.AddWithValue("@TipoDeCambioP", TipoCambioP)
        oCommand.Parameters.AddWithValue("@Monto", Monto)
        ' NumOperacion is stored as @Documento.
        oCommand.Parameters.AddWithValue("@Documento", oProcGenerales.ValidaNulosCampoA(NumOperacion, True))
        oCommand.Parameters.AddWithValue("@RfcEmisorCuentaOrdenante", oProcGenerales.ValidaNulosCampoA(RfcEmisorCtaOrd, True))
        oCommand.Parameters.AddWithValue("@Institucion", oProcGenerales.ValidaNulosCampoA(Institucion, True))
        ' @NomBancoOrdExt is always sent as an empty string; no argument feeds it.
        oCommand.Parameters.AddWithValue("@NomBancoOrdExt", "")
        oCommand.Parameters.AddWithValue("@CtaOrdenante", oProcGenerales.ValidaNulosCampoA(CtaOrdenante, True))
        oCommand.Parameters.AddWithValue("@RfcEmisorCtaBen", oProcGenerales.ValidaNulosCampoA(RfcEmisorCtaBen, True))
        oCommand.Parameters.AddWithValue("@CtaBeneficiario", oProcGenerales.ValidaNulosCampoA(CtaBeneficiario, True))
        oCommand.Parameters.AddWithValue("@TipoCadenaPago", oProcGenerales.ValidaNulosCampoA(TipoCadPago, True))
        oCommand.Parameters.AddWithValue("@CertPago", oProcGenerales.ValidaNulosCampoA(CertPago, True))
        oCommand.Parameters.AddWithValue("@CadPago", oProcGenerales.ValidaNulosCampoA(CadPago, True))
        ' SelloPago is the only field in this list wrapped with False. Every other wrapped field
        ' here passes True.
        oCommand.Parameters.AddWithValue("@SelloPago", oProcGenerales.ValidaNulosCampoA(SelloPago, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Has the same shape as GrabarDatosInformacionAduanera40PPD: four positional arguments keyed
    ''' by Credito, NumeroDeAbono and Secuencia. It targets sp_GrabarDatosIAXParte40PPD instead. The
    ''' customs number carries a different label from the concept variant, which has no effect on
    ''' binding.
    ''' </summary>
    Public Function GrabarDatosIAPorParte40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer, ByVal PIANumeroDePedimento As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosIAXParte40PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCommand.Parameters.AddWithValue("@NumeroDePedimento", oProcGenerales.ValidaNulosCampoA(PIANumeroDePedimento, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Writes the addendum text of one voucher.
    ''' </summary>
    Public Function GrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosAdenda40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' Adenda, the fifth argument, is wrapped with True. TSGrabarFactura40 sends the same five
        ' values to this same sp_GrabarDatosAdenda40 inside its transaction.
        oCommand.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' XML goes straight to AddWithValue, so its OLE DB type follows its runtime type. A Nothing
    ''' value is not turned into DBNull.Value here.
    ''' </summary>
    Public Function GrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal XML As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarDatosXML40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' TSGrabarFactura40 sends XML to sp_GrabarDatosXML40 in the same raw way, so both paths
        ' give the procedure identical parameter types for identical input.
        oCommand.Parameters.AddWithValue("@XML", XML)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Stores the PDF, the XML and the cancellation XML of one credit payment. Each file is sent as
    ''' a name plus a byte array, and any of the arrays may be Nothing.
    ''' </summary>
    Public Function GrabarPDFyXML40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal NombrePDF As String, ByVal FacturaPDF() As Byte, ByVal NombreXML As String, ByVal FacturaXML() As Byte, ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte) As Boolean
        ' Continua becomes True only after ExecuteNonQuery and Close return. If either throws, the
        ' exception leaves the method, so a caller never receives False from this method.
        Dim Continua As Boolean = False
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' There are eight positional arguments: the receipt key, then a name and its bytes for the
        ' PDF, the XML and the cancellation XML, always in that pairing.
        PrepararComandoPA(oConexion, oCommand, "sp_GrabarFacturaPDF_XML_XMLC_PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ' The names go through the text helper with True. The byte arrays skip the helper and are
        ' handled by IIf instead.
        oCommand.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        ' IIf evaluates both branches and returns Object. A Nothing array becomes DBNull.Value, so
        ' the column receives SQL NULL. An empty array is not Nothing and is sent as zero bytes.
        oCommand.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF), DBNull.Value, FacturaPDF))
        oCommand.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        oCommand.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML), DBNull.Value, FacturaXML))
        oCommand.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        oCommand.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion), DBNull.Value, XMLCancelacion))
        AbrirConexion(oConexion)
        ' ExecuteNonQuery discards any result set, and the affected-row count is not kept. The
        ' Boolean returned below therefore does not tell whether a row was written.
        oCommand.ExecuteNonQuery()
        ' This is the only method here that calls Close on its own connection, since no reader is
        ' returned to carry the connection away.
        oConexion.Close()
        Continua = True
        Return Continua
    End Function
    ''' <summary>
    ''' Writes a whole voucher over one connection in this order: header, concept, customs data,
    ''' part, part customs data, tax, addendum and XML. Every step uses the same Almacen, Caja,
    ''' Operacion and Consecutivo, so all rows written here belong to one voucher.
    ''' </summary>
    Public Function TSGrabarFactura40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal TipoDeFactura As String,
                                      ByVal cSecuencia As Integer, ByVal cCantidad As Decimal, ByVal cUnidad As Object, ByVal cNoIdentificacion As Object, ByVal cDescripcion As Object, ByVal cValorUnitario As Decimal,
                                      ByVal cImporte As Decimal, ByVal cCuentaPredial As Object, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal IAValorUnitario As Decimal,
                                      ByVal IAImporte As Decimal, ByVal IACuentaPredial As Object, ByVal IAIR_Importe As Decimal, ByVal IAIT_Importe As Decimal,
                                      ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal,
                                      ByVal PImporte As Decimal, ByVal SecuenciaPIA As Integer, ByVal PIASecuenciaIA As Integer, ByVal PIANumero As Object, ByVal PIAFecha As Object, ByVal PIAAduana As Object,
                                      ByVal PIAValorUnitario As Decimal, ByVal PIAImporte As Decimal, ByVal PIACuentaPredial As Object, ByVal PIAIR_Importe As Decimal, ByVal PIAIT_Importe As Decimal,
                                      ByVal SecuenciaI As Integer, ByVal iSecuenciaRT As Integer, ByVal iTipoDeImpuesto As String, ByVal iImpuesto As Object, ByVal iTasa As Decimal, ByVal iImporte As Decimal, ByVal Adenda As Object, ByVal XML As Object) As DataSet
        Dim oConexion As New OleDbConnection
        ' oDataSet is never assigned again, so the method returns Nothing whenever it returns
        ' normally. Success shows as a normal return, and failure as the rethrown exception.
        Dim oDataSet As DataSet = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        ' oConexion only supplies the connection string. CXNDatos40 carries all eight commands and
        ' the transaction, and the Using block disposes it whether the Try commits or rolls back.
        Using CXNDatos40 As New OleDbConnection(ConnectionString:=oConexion.ConnectionString)
            ' AbrirConexion must run before BeginTransaction, because a transaction can only be
            ' started on an open connection.
            AbrirConexion(CXNDatos40)
            ' While a local transaction is pending on an OLE DB connection, every command run on
            ' that connection must carry it in its Transaction property, or execution throws
            ' InvalidOperationException. That is why each step sets Transaction right after
            ' PrepararComandoPA.
            Dim oTransaccion As OleDbTransaction = CXNDatos40.BeginTransaction()
            Try
                ' Each step gets a new command that is disposed once it has run. Only the
                ' connection and its transaction are shared across the steps.
                Dim oCommand As New OleDbCommand
                ' PrepararComandoPA is handed CXNDatos40, not oConexion, so every command runs on
                ' the transaction's connection.
                PrepararComandoPA(CXNDatos40, oCommand, "sp_GrabarDatosComprobante40")
                oCommand.Transaction = oTransaccion
                oCommand.Parameters.AddWithValue("@Almacen", Almacen)
                oCommand.Parameters.AddWithValue("@Caja", Caja)
                oCommand.Parameters.AddWithValue("@Operacion", Operacion)
                oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oCommand.Parameters.AddWithValue("@TipoDeFactura", TipoDeFactura)
                ' If this first step throws, no later step runs and the Catch rolls back. The
                ' order of the steps is the order in which the rows reach the database.
                oCommand.ExecuteNonQuery()
                oCommand.Dispose()

                oCommand = New OleDbCommand
                PrepararComandoPA(CXNDatos40, oCommand, "sp_GrabarDatosConceptos40")
                oCommand.Transaction = oTransaccion
                oCommand.Parameters.AddWithValue("@Almacen", Almacen)
                oCommand.Parameters.AddWithValue("@Caja", Caja)
                oCommand.Parameters.AddWithValue("@Operacion", Operacion)
                oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oCommand.Parameters.AddWithValue("@TipoDeFactura", cSecuencia)
                oCommand.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cCantidad, False))
                oCommand.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(cUnidad, True))
                oCommand.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(cNoIdentificacion, True))
                oCommand.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(cDescripcion, True))
                oCommand.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(cValorUnitario, False))
                oCommand.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(cImporte, False))
                ' cCuentaPredial is wrapped with False, while the other text fields of this step
                ' pass True.
                oCommand.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cCuentaPredial, False))
                oCommand.ExecuteNonQuery()
                oCommand.Dispose()

                oCommand = New OleDbCommand
                PrepararComandoPA(CXNDatos40, oCommand, "sp_GrabarDatosInformacionAduanera40")
                oCommand.Transaction = oTransaccion
                oCommand.Parameters.AddWithValue("@Almacen", Almacen)
                oCommand.Parameters.AddWithValue("@Caja", Caja)
                oCommand.Parameters.AddWithValue("@Operacion", Operacion)
                oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oCommand.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
                ' This step sends eight positional arguments: the operation key, SecuenciaIA, and
                ' then number, date and customs office as values through ValidaNulosCampoA.
                oCommand.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
                oCommand.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
                oCommand.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
                oCommand.ExecuteNonQuery()
                oCommand.Dispose()

                oCommand = New OleDbCommand
                PrepararComandoPA(CXNDatos40, oCommand, "sp_GrabarDatosParte40")
                oCommand.Transaction = oTransaccion
                oCommand.Parameters.AddWithValue("@Almacen", Almacen)
                oCommand.Parameters.AddWithValue("@Caja", Caja)
                oCommand.Parameters.AddWithValue("@Operacion", Operacion)
                oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                ' This step sends eleven positional arguments: the key, SecuenciaP, then quantity,
                ' unit, identification, description, unit value and amount.
                oCommand.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
                oCommand.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
                oCommand.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
                oCommand.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
                oCommand.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
                oCommand.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
                oCommand.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte, False))
                oCommand.ExecuteNonQuery()
                oCommand.Dispose()

                oCommand = New OleDbCommand
                PrepararComandoPA(CXNDatos40, oCommand, "sp_GrabarDatosPInformacionAduanera40")
                oCommand.Transaction = oTransaccion
                oCommand.Parameters.AddWithValue("@Almacen", Almacen)
                oCommand.Parameters.AddWithValue("@Caja", Caja)
                oCommand.Parameters.AddWithValue("@Operacion", Operacion)
                oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                ' SecuenciaPIA is sent as @SecuenciaP, and PIASecuenciaIA as @SecuenciaIA.
                oCommand.Parameters.AddWithValue("@SecuenciaP", SecuenciaPIA)
                oCommand.Parameters.AddWithValue("@SecuenciaIA", PIASecuenciaIA)
                ' This step sends nine positional arguments: the operation key, two sequence
                ' numbers and the three customs fields.
                oCommand.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(PIANumero, True))
                oCommand.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(PIAFecha, True))
                oCommand.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(PIAAduana, True))
                oCommand.ExecuteNonQuery()
                oCommand.Dispose()

                oCommand = New OleDbCommand
                PrepararComandoPA(CXNDatos40, oCommand, "sp_GrabarDatosImpuestosRT40")
                oCommand.Transaction = oTransaccion
                oCommand.Parameters.AddWithValue("@Almacen", Almacen)
                oCommand.Parameters.AddWithValue("@Caja", Caja)
                oCommand.Parameters.AddWithValue("@Operacion", Operacion)
                oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                ' SecuenciaI is sent as @Secuencia, and iSecuenciaRT as @SecuenciaRT.
                oCommand.Parameters.AddWithValue("@Secuencia", SecuenciaI)
                oCommand.Parameters.AddWithValue("@SecuenciaRT", iSecuenciaRT)
                ' This step sends ten arguments, in the same slots and order that
                ' RegrabarDatosImpuestosRT40 sends to its own procedure.
                oCommand.Parameters.AddWithValue("@TipoDeImpuesto", iTipoDeImpuesto)
                oCommand.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(iImpuesto, True))
                oCommand.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(iTasa, False))
                ' iImporte is wrapped with True and iTasa with False, the same flags
                ' RegrabarDatosImpuestosRT40 uses for its tasa and importe.
                oCommand.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(iImporte, True))
                oCommand.ExecuteNonQuery()
                oCommand.Dispose()

                oCommand = New OleDbCommand
                PrepararComandoPA(CXNDatos40, oCommand, "sp_GrabarDatosAdenda40")
                oCommand.Transaction = oTransaccion
                oCommand.Parameters.AddWithValue("@Almacen", Almacen)
                oCommand.Parameters.AddWithValue("@Caja", Caja)
                oCommand.Parameters.AddWithValue("@Operacion", Operacion)
                oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                ' This is the same procedure with the same five arguments as GrabarDatosAdenda40,
                ' here bound to the transaction.
                oCommand.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
                oCommand.ExecuteNonQuery()
                oCommand.Dispose()

                oCommand = New OleDbCommand
                PrepararComandoPA(CXNDatos40, oCommand, "sp_GrabarDatosXML40")
                oCommand.Transaction = oTransaccion
                oCommand.Parameters.AddWithValue("@Almacen", Almacen)
                oCommand.Parameters.AddWithValue("@Caja", Caja)
                oCommand.Parameters.AddWithValue("@Operacion", Operacion)
                oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oCommand.Parameters.AddWithValue("@XML", XML)
                oCommand.ExecuteNonQuery()
                oCommand.Dispose()
                ' Commit runs only after all eight ExecuteNonQuery calls have succeeded. Until
                ' then, none of the rows written in this method are committed.
                oTransaccion.Commit()
            Catch ex As Exception
                ' Any exception inside the Try lands here and undoes every step already run in
                ' this transaction. That includes an exception thrown by an oProcGenerales helper
                ' while parameters are being built.
                oTransaccion.Rollback()
                ' A bare Throw rethrows the caught exception with its original stack trace, so the
                ' caller sees the step that failed rather than this line.
                Throw
            End Try
        End Using

        Return oDataSet
    End Function
    ''' <summary>
    ''' Rewrites the receipt header for Credito and NumeroDeAbono with eighteen positional values.
    ''' Folio goes through ValidaNulosCampoN, while Serie goes through the text variant.
    ''' </summary>
    Public Function RegrabarDatosComprobante40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Version As Object,
                                               ByVal Serie As Object, ByVal Folio As Object, ByVal Fecha As Object, ByVal Sello As Object, ByVal FormaDePago As Object,
                                               ByVal NoCertificado As Object, ByVal Certificado As Object, ByVal Subtotal As Decimal, ByVal Moneda As Object, ByVal Total As Decimal,
                                               ByVal ImporteEnLetra As Object, ByVal TipoDeComprobante As Object, ByVal Exportacion As Object, ByVal LugarExpedicion As Object, ByVal Confirmacion As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosComprobante40PPD")
        ' The two receipt keys open the list.
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ' Every untyped field here is wrapped with True. Folio, Subtotal and Total are the only
        ' ones sent through ValidaNulosCampoN, each with False.
        oCommand.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, True))
        oCommand.Parameters.AddWithValue("@serie", oProcGenerales.ValidaNulosCampoA(Serie, True))
        oCommand.Parameters.AddWithValue("@folio", oProcGenerales.ValidaNulosCampoN(Folio, False))
        ' Fecha arrives untyped and is sent whole through the text helper.
        ' GrabarDatosComplementoPago40PPD, by contrast, splits FechaPago into date and time before
        ' sending.
        oCommand.Parameters.AddWithValue("@fecha", oProcGenerales.ValidaNulosCampoA(Fecha, True))
        oCommand.Parameters.AddWithValue("@sello", oProcGenerales.ValidaNulosCampoA(Sello, True))
        oCommand.Parameters.AddWithValue("@formaDePago", oProcGenerales.ValidaNulosCampoA(FormaDePago, True))
        oCommand.Parameters.AddWithValue("@noCertificado", oProcGenerales.ValidaNulosCampoA(NoCertificado, True))
        oCommand.Parameters.AddWithValue("@Certificado", oProcGenerales.ValidaNulosCampoA(Certificado, True))
        oCommand.Parameters.AddWithValue("@subtotal", oProcGenerales.ValidaNulosCampoN(Subtotal, False))
        oCommand.Parameters.AddWithValue("@Moneda", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        oCommand.Parameters.AddWithValue("@total", oProcGenerales.ValidaNulosCampoN(Total, False))
        oCommand.Parameters.AddWithValue("@ImporteEnLetra", oProcGenerales.ValidaNulosCampoA(ImporteEnLetra, True))
        oCommand.Parameters.AddWithValue("@tipoDeComprobante", oProcGenerales.ValidaNulosCampoA(TipoDeComprobante, True))
        oCommand.Parameters.AddWithValue("@Exportacion", oProcGenerales.ValidaNulosCampoA(Exportacion, True))
        oCommand.Parameters.AddWithValue("@lugarExpedicion", oProcGenerales.ValidaNulosCampoA(LugarExpedicion, True))
        oCommand.Parameters.AddWithValue("@Confirmacion", oProcGenerales.ValidaNulosCampoA(Confirmacion, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Rewrites the issuer data of a receipt. Numero goes through ValidaNulosCampoN and the untyped
    ''' fields through ValidaNulosCampoA.
    ''' </summary>
    Public Function RegrabarDatosEmisor40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Numero As Integer, ByVal rfc As Object, ByVal nombre As Object, ByVal FacAtrAdquiriente As Object, ByVal RegimenFiscal As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosEmisor40PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ' Numero is an Integer passed through ValidaNulosCampoN with True. The list has seven
        ' positional arguments in all.
        oCommand.Parameters.AddWithValue("@Emisor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        oCommand.Parameters.AddWithValue("@Emisor_rfc", oProcGenerales.ValidaNulosCampoA(rfc, True))
        oCommand.Parameters.AddWithValue("@Emisor_nombre", oProcGenerales.ValidaNulosCampoA(nombre, True))
        oCommand.Parameters.AddWithValue("@Emisor_FacAtrAdquiriente", oProcGenerales.ValidaNulosCampoA(FacAtrAdquiriente, True))
        ' CStr runs before ValidaNulosCampoA. A numeric regime code is turned into its text form,
        ' and a DBNull value throws InvalidCastException before the helper ever sees it.
        oCommand.Parameters.AddWithValue("@Emisor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(CStr(RegimenFiscal), True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    Public Function RegrabarDatosReceptor40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Numero As Integer, ByVal Rfc As Object, ByVal Nombre As Object,
                                            ByVal ResidenciaFiscal As Object, ByVal NumRegIdTrib As Object, ByVal UsoCFDI As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosReceptor40PPD")
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        oCommand.Parameters.AddWithValue("@Receptor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        oCommand.Parameters.AddWithValue("@Receptor_rfc", oProcGenerales.ValidaNulosCampoA(Rfc, True))
        oCommand.Parameters.AddWithValue("@Receptor_nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        oCommand.Parameters.AddWithValue("@Receptor_pais", oProcGenerales.ValidaNulosCampoA(ResidenciaFiscal, True))
        oCommand.Parameters.AddWithValue("@Receptor_NumRegIdTrib", oProcGenerales.ValidaNulosCampoA(NumRegIdTrib, True))
        oCommand.Parameters.AddWithValue("@Receptor_UsoCFDI", oProcGenerales.ValidaNulosCampoA(UsoCFDI, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Rewrites the withheld and transferred tax totals of a voucher, keyed by the four-part
    ''' operation key.
    ''' </summary>
    Public Function RegrabarDatosTotalImpuestos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                                  ByVal totalImpuestosRetenidos As Decimal, ByVal totalImpuestosTrasladados As Decimal) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosTotalImpuestos40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' There are six positional arguments: the operation key, then the withheld total, then the
        ' transferred total. Swapping these two lines would swap the totals with no error, since
        ' both are Decimal.
        oCommand.Parameters.AddWithValue("@totalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(totalImpuestosRetenidos, False))
        oCommand.Parameters.AddWithValue("@totalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(totalImpuestosTrasladados, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Writes the same stamp fields as GrabarDatosComplementoTFD40, keyed by Credito and
    ''' NumeroDeAbono. CodigoQR has no declared type and is passed as given.
    ''' </summary>
    Public Function RegrabarDatosComplementoTFD40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Version As String, ByVal UUID As String,
                                                     ByVal FechaTimbrado As String, ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object,
                                                     ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object, ByVal CodigoQR As Object, ByVal CadenaOriginal As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosComplementoTFD40PPD")
        ' There are twelve positional arguments. The receipt pair takes the place of the
        ' four-value key used by GrabarDatosComplementoTFD40, and the ten stamp fields follow in
        ' the same order.
        oCommand.Parameters.AddWithValue("@Credito", Credito)
        oCommand.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        oCommand.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, False))
        oCommand.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, False))
        oCommand.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado, False))
        oCommand.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif, False))
        oCommand.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda, False))
        oCommand.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD, False))
        oCommand.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT, False))
        oCommand.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT, False))
        ' CodigoQR skips the helper and keeps its runtime type. A Byte array would go as a binary
        ' parameter, and a single Byte as an unsigned tiny integer.
        oCommand.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        oCommand.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Rewrites one concept of a voucher, selected by the four-part key.
    ''' </summary>
    Public Function RegrabarDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer,
                                             ByVal cantidad As Decimal, ByVal unidad As Object, ByVal noIdentificacion As Object, ByVal descripcion As Object, ByVal valorUnitario As Decimal,
                                             ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosConceptos40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' There are thirteen positional arguments: the operation key, then the nine concept
        ' fields.
        oCommand.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cantidad, False))
        oCommand.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(unidad, True))
        oCommand.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(noIdentificacion, True))
        oCommand.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(descripcion, True))
        oCommand.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(valorUnitario, False))
        oCommand.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        ' cuentaPredial is wrapped with True here, whereas the concept step of TSGrabarFactura40
        ' wraps its cuentaPredial with False.
        oCommand.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cuentaPredial, True))
        oCommand.Parameters.AddWithValue("@IR_importe", oProcGenerales.ValidaNulosCampoN(IR_Importe, False))
        ' IR_Importe and IT_Importe close the list as the twelfth and thirteenth values.
        oCommand.Parameters.AddWithValue("@IT_importe", oProcGenerales.ValidaNulosCampoN(IT_Importe, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Rewrites one customs entry of a concept, selected by SecuenciaIA.
    ''' </summary>
    Public Function RegrabarDatosInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer,
                                             ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal valorUnitario As Decimal,
                                             ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosInformacionAduanera40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' There are eight positional arguments. SecuenciaIA takes the fifth slot and is followed
        ' by number, date and customs office.
        oCommand.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        oCommand.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        oCommand.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        oCommand.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

    ''' <summary>
    ''' Rewrites one part of a concept, selected by SecuenciaP.
    ''' </summary>
    Public Function RegrabarDatosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal,
                                             ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosParte40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' There are eleven positional arguments, with the same list and order as the part step of
        ' TSGrabarFactura40.
        oCommand.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        oCommand.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
        oCommand.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        oCommand.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        oCommand.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        oCommand.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
        oCommand.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte, False))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Rewrites one customs entry of a part, selected by SecuenciaP and then SecuenciaIA.
    ''' </summary>
    Public Function RegrabarDatosPInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer,
                                              ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal valorUnitario As Decimal,
                                              ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosPInformacionAduanera40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oCommand.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        ' There are nine positional arguments, in the same order as the part-customs step of
        ' TSGrabarFactura40, where SecuenciaPIA and PIASecuenciaIA fill these two slots.
        oCommand.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        oCommand.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        oCommand.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        oCommand.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Rewrites one tax line of a voucher concept with ten positional arguments: the operation key,
    ''' Secuencia, SecuenciaRT and TipoDeImpuesto as a raw String, followed by impuesto, tasa and
    ''' importe. The list matches the tax step of TSGrabarFactura40 one for one.
    ''' </summary>
    Public Function RegrabarDatosImpuestosRT40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal SecuenciaRT As Integer, ByVal TipoDeImpuesto As String, ByVal impuesto As Object, ByVal tasa As Decimal, ByVal importe As Decimal) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosImpuestosRT40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oCommand.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCommand.Parameters.AddWithValue("@SecuenciaRT", SecuenciaRT)
        ' TipoDeImpuesto is added without a helper, so a Nothing String reaches AddWithValue
        ' unchanged.
        oCommand.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oCommand.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        oCommand.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa, False))
        oCommand.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Rewrites the addendum text of one voucher.
    ''' </summary>
    Public Function RegrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosAdenda40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' These are the same five arguments, in the same order, as GrabarDatosAdenda40; only the
        ' procedure name separates a first write from a rewrite.
        oCommand.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function
    ''' <summary>
    ''' Rewrites the stored XML of one voucher. As in GrabarDatosXML40, the value goes straight to
    ''' AddWithValue with its runtime type.
    ''' </summary>
    Public Function RegrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal XML As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oCommand As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oCommand, "sp_RegrabarDatosXML40")
        oCommand.Parameters.AddWithValue("@Almacen", Almacen)
        oCommand.Parameters.AddWithValue("@Caja", Caja)
        oCommand.Parameters.AddWithValue("@Operacion", Operacion)
        oCommand.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' The XML value fills the fifth and last slot, after the four-value operation key.
        oCommand.Parameters.AddWithValue("@XML", XML)
        AbrirConexion(oConexion)
        Return oCommand.ExecuteReader
    End Function

End Class
End Namespace
