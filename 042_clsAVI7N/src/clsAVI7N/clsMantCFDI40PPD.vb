Imports clsProcGenerales
Imports System.Data.OleDb

Namespace clsAVI7N
''' <summary>
''' Data access class for CFDI 4.0 invoices and their payment complements. Every public method wraps
''' one or more stored procedures: the single-call methods return an open OleDbDataReader, and the
''' DS methods return a filled DataSet. Three key families appear. Invoice data is keyed by Almacen,
''' Caja, Operacion and Consecutivo. Payment complement data is keyed by IdFacturaE, IdAbonoE and
''' IdPagoE. The PPD detail and file records are keyed by Credito with NumeroDeAbono. Every method
''' writes gBDD and gSVR first, so the last call decides those values.
''' </summary>
Public Class clsMantCFDI40PPD
#Region "CONSULTAS"
    ''' <summary>
    ''' Opens a connection and returns a live reader over sp_DatosComprobante40 for the invoice
    ''' keyed by Almacen, Caja, Operacion and Consecutivo. Nothing is read here; the caller must
    ''' consume and close the reader. ExecuteReader is called without CommandBehavior options, so
    ''' closing the reader does not by itself close the connection created inside the method. The
    ''' other single-call readers and writers in this class follow the same shape and differ only in
    ''' procedure name and key parameters.
    ''' </summary>
    Public Function ConsultaDatosComprobante40ACOC(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        ' BDD and SVR are stored into gBDD and gSVR before PrepararConexion, which gets no
        ' database or server argument of its own; every method here keeps this order. The values
        ' live outside the method, so whichever call assigned them last is what the next
        ' preparation step finds.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        ' PrepararComandoPA receives the connection, the command and the procedure name;
        ' parameters are appended only after it returns.
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_DatosComprobante40")
        ' OleDb binds stored procedure parameters by position, not by the names written here. The
        ' AddWithValue order must therefore match the procedure's declared order: renaming a
        ' parameter changes nothing, while reordering these lines shifts every value. AddWithValue
        ' infers the type from the VB type, so Operacion, a Long, goes as a 64-bit integer while
        ' Almacen, Caja and Consecutivo go as 32-bit integers.
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        ' The connection is opened only after every parameter is in place; ExecuteReader throws on
        ' a closed connection.
        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Looks up a voucher by Folio and Serie instead of the store, till and operation key used by
    ''' ConsultaDatosComprobante40ACOC. Serie has no declared type, so AddWithValue picks the
    ''' parameter type from the runtime value: a String goes as text and a number as a number.
    ''' </summary>
    Public Function ConsultaDatosComprobante40FS(ByVal BDD As String, ByVal SVR As String, ByVal Folio As Long, ByVal Serie As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_DatosComprobante40FS")
        ' Folio is a Long and is bound as a 64-bit integer, just as Operacion is in the other
        ' readers.
        cmdAVI7N.Parameters.AddWithValue("@Folio", Folio)
        cmdAVI7N.Parameters.AddWithValue("@Serie", Serie)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Concept lookup at the operation level: only Almacen, Caja and Operacion are sent, one key
    ''' level shorter than ConsultaDatosConcepto40. The two method names differ by a single letter,
    ''' so picking the wrong one silently changes how many key values the procedure receives.
    ''' </summary>
    Public Function ConsultaDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosConceptos40ACO")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Same store, till and operation values as ConsultaDatosConceptos40 plus Consecutivo, sent to
    ''' the singular procedure name; the extra value extends the key by one level.
    ''' </summary>
    Public Function ConsultaDatosConcepto40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosConcepto40ACO")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Customs information at the operation level, keyed by Almacen, Caja and Operacion only.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduanera40XACO(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosInformacionAduanera40XACO")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Adds Consecutivo to the key of ConsultaDatosInformacionAduanera40XACO and calls the
    ''' procedure ending in XACOS.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduanera40XACOS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosInformacionAduanera40XACOS")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Sends the full five-value key Almacen, Caja, Operacion, Consecutivo and SecuenciaIA; the
    ''' procedure must accept SecuenciaIA in fifth position.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduanera40XACOSS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosInformacionAduanera40XACOSS")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Part rows under one concept, keyed by Almacen, Caja, Operacion and Consecutivo.
    ''' </summary>
    Public Function ConsultaDatosConceptosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosConceptosParte40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Adds SecuenciaP to the key of ConsultaDatosConceptosParte40, narrowing the lookup to a
    ''' single part.
    ''' </summary>
    Public Function ConsultaDatosConceptoParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosConceptoParte40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Customs information attached to a part: the key runs down to SecuenciaP, the same five
    ''' values ConsultaDatoConceptoParte40 uses.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosInformacionAduaneraP40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' The deepest key in this class has six values: store, till, operation, consecutivo,
    ''' SecuenciaP and SecuenciaIA. Each added parameter extends the key of
    ''' ConsultaDatosInformacionAduaneraP40 by one level, and all six must arrive in this order.
    ''' </summary>
    Public Function ConsultaDatoInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatoInformacionAduaneraP40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' TR tax rows for one concept, keyed down to Consecutivo.
    ''' </summary>
    Public Function ConsultaDatosImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosImpuestosTR40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Adds Secuencia after Consecutivo to select a single tax row of the concept queried by
    ''' ConsultaDatosImpuestosTR40.
    ''' </summary>
    Public Function ConsultaDatoImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Secuencia As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatoImpuestosTR40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@Secuencia", Secuencia)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Complement rows at the operation level; no Consecutivo is sent.
    ''' </summary>
    Public Function ConsultaDatosComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosComplemento40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Complement lookup extended by Consecutivo, pairing with ConsultaDatosComplemento40 as the
    ''' single-voucher form.
    ''' </summary>
    Public Function ConsultaDatoComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatoComplemento40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Addenda for a whole operation; ConsultaDatoAdendas40 is the same call with Consecutivo
    ''' added.
    ''' </summary>
    Public Function ConsultaDatosAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatosAdendas40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Addenda for one voucher, keyed by the same four values that GrabarDatosAdenda40 and
    ''' RegrabarDatosAdenda40 write under.
    ''' </summary>
    Public Function ConsultaDatoAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatoAdendas40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Stored XML for one voucher. The four-value key is the same one that GrabarDatosXML40 and
    ''' RegrabarDatosXML40 write under, so a value saved by either can be read back here with
    ''' identical arguments.
    ''' </summary>
    Public Function ConsultaDatoXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_ConsultaDatoXML40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Builds the DataSet for a payment receipt, starting from the invoice id. Each Using block
    ''' opens a fresh connection from one prepared connection string. The keys for later lookups are
    ''' pulled from rows of earlier tables, so the blocks cannot be reordered. In order,
    ''' DatosCredito yields IdVentaE, DatosVenta yields Almacen, and Almacen drives the Generales
    ''' and Almacen tables. The result holds ten named tables: DatosCredito, Factura, Relacionados,
    ''' DatosVenta, Generales, Almacen, Cliente, PagYDocRel, ImpuestosDR and ImpuestosP.
    ''' </summary>
    Public Function DSConsultarInformacion40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer) As DataSet
        Dim DSAVI7N As New DataSet
        Dim cnxAVI7N As New OleDbConnection
        ' The lookup keys start at zero and keep that value when the row that should supply them
        ' is missing.
        Dim IdVentaE As Integer = 0
        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim Cliente As Integer = 0

        gBDD = BDD
        gSVR = SVR

        ' cnxAVI7N is never opened here; each Using block below copies its ConnectionString after
        ' PrepararConexion has run.
        PrepararConexion(cnxAVI7N)

        ' Fill opens a closed connection itself and closes it when done, so no block calls
        ' AbrirConexion; End Using disposes the connection even if a Fill throws.
        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            ' A timeout of 60 seconds, twice the ADO.NET default of 30, applies to each Fill run
            ' through this command.
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_ConsultaCuentasPorCobrarXIdFacturaE"
            }

            cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
            adpAVI7N.SelectCommand = cmdAVI7N
            ' Fill with a table name creates that table on first use and appends rows if the table
            ' already exists. A procedure returning several result sets would add DatosCredito1,
            ' DatosCredito2 and so on.
            adpAVI7N.Fill(DSAVI7N, "DatosCredito")

            cmdAVI7N.CommandText = "sp_ReporteDeFacturacion40PPD"
            ' The same command is reused, so @IdFacturaE stays in the collection and @IdAbonoE is
            ' appended after it. sp_ReporteDeFacturacion40PPD, and
            ' sp_ReporteDeUUIDRelacionados40PPD after it, both receive IdFacturaE first and
            ' IdAbonoE second.
            cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "Factura")

            ' Only CommandText changes between these Fills; the two parameters carry over
            ' unchanged.
            cmdAVI7N.CommandText = "sp_ReporteDeUUIDRelacionados40PPD"
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "Relacionados")

            cmdAVI7N.Dispose()

        End Using

        ' The read is guarded: with no DatosCredito row, IdVentaE stays 0 and sp_DatosVenta still
        ' runs with 0. CInt on a DBNull IdVentaE throws InvalidCastException.
        If DSAVI7N.Tables.Contains("DatosCredito") AndAlso DSAVI7N.Tables("DatosCredito").Rows.Count > 0 Then
            IdVentaE = CInt(DSAVI7N.Tables("DatosCredito").Rows(0)("IdVentaE"))
        End If

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_DatosVenta"
            }


            ' IdVentaE comes from the credit row, so this lookup depends on the block above having
            ' run first.
            cmdAVI7N.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "DatosVenta")
        End Using

        ' IdVentaE is read again from DatosVenta, replacing the value taken from DatosCredito.
        ' Almacen and Caja go through ToString.Trim before CInt, so a text value stored as " 12 "
        ' becomes 12, while a DBNull becomes an empty string and CInt then throws
        ' InvalidCastException.
        If DSAVI7N.Tables.Contains("DatosVenta") AndAlso DSAVI7N.Tables("DatosVenta").Rows.Count > 0 Then
            IdVentaE = CInt(DSAVI7N.Tables("DatosVenta").Rows(0)("IdVentaE"))
            Almacen = CInt(DSAVI7N.Tables("DatosVenta").Rows(0)("Almacen").ToString.Trim)
            Caja = CInt(DSAVI7N.Tables("DatosVenta").Rows(0)("Caja").ToString.Trim)
        End If

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_ConsultaDatosGenerales"
            }

            ' Generales takes the Almacen value read from DatosVenta; with no DatosVenta row, it
            ' runs with 0.
            cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "Generales")
        End Using

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_DatosAlmacen"
            }

            ' sp_DatosAlmacen gets the same Almacen value as the Generales lookup, so the two
            ' tables always describe the same store.
            cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "Almacen")
        End Using

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_DatosCliente"
            }

            cmdAVI7N.Parameters.AddWithValue("@Cliente", Cliente)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "Cliente")
            ' Disposing the command releases only the command; the connection is released by End
            ' Using.
            cmdAVI7N.Dispose()
        End Using

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_ReporteDePagoYDoctosRelacionados40PPD"
            }

            ' Payment and related-document rows are keyed by the invoice and the payment. The
            ' first parameter is named @IdFactura here instead of @IdFacturaE, which makes no
            ' difference to positional binding.
            cmdAVI7N.Parameters.AddWithValue("@IdFactura", IdFacturaE)
            cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "PagYDocRel")
            cmdAVI7N.Dispose()
        End Using

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_ReporteDeImpuestosDRFacturacion40PPD"
            }

            ' ImpuestosDR and ImpuestosP share one command with the same two values, so both
            ' procedures must accept IdFacturaE first and IdAbonoE second.
            cmdAVI7N.Parameters.AddWithValue("@IdFactura", IdFacturaE)
            cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "ImpuestosDR")

            cmdAVI7N.CommandText = "sp_ReporteDeImpuestosPFacturacion40PPD"
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "ImpuestosP")
            cmdAVI7N.Dispose()
        End Using

        ' A table appears only if its procedure returned a result set, which is why the reads
        ' above check Tables.Contains before Rows.Count.
        Return DSAVI7N
    End Function

    ''' <summary>
    ''' Variant of DSConsultarInformacion40 that starts from the Factura report rather than the
    ''' credit lookup. Factura yields IdVentaE; IdVentaE yields DatosVenta and FacturaOrigen;
    ''' DatosVenta yields Almacen and Cliente; FacturaOrigen yields IdFacturaOriginal, which alone
    ''' keys ImpuestosDR. There is no DatosCredito table, and Generales comes from
    ''' sp_ConsultaDatosGeneralesPorAlmacen instead of sp_ConsultaDatosGenerales.
    ''' </summary>
    Public Function DSConsultarInformacion40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer) As DataSet
        Dim DSAVI7N As New DataSet
        Dim cnxAVI7N As New OleDbConnection
        Dim IdVentaE As Integer = 0
        Dim Almacen As Integer = 0
        Dim IdFacturaOriginal As Integer = 0
        Dim Cliente As Integer = 0

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)

        ' One connection and one command serve four report procedures. Factura, Relacionados,
        ' PagYDocRel and ImpuestosP each receive IdFacturaE and IdAbonoE in that positional order,
        ' because only CommandText changes between Fills.
        Using cnnAVI7N2 As New OleDbConnection With {.ConnectionString = cnxAVI7N.ConnectionString}
            Dim adpAVI7N3 As New OleDbDataAdapter
            Dim cmdAVI7N3 As New OleDbCommand With {
                    .Connection = cnnAVI7N2,
                    .CommandType = CommandType.StoredProcedure,
                    .CommandTimeout = 60,
                    .CommandText = "sp_ReporteDeFacturacion40PPD"
                }

            cmdAVI7N3.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
            cmdAVI7N3.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
            adpAVI7N3.SelectCommand = cmdAVI7N3
            adpAVI7N3.Fill(DSAVI7N, "Factura")

            cmdAVI7N3.CommandText = "sp_ReporteDeUUIDRelacionados40PPD"
            adpAVI7N3.SelectCommand = cmdAVI7N3
            adpAVI7N3.Fill(DSAVI7N, "Relacionados")

            cmdAVI7N3.CommandText = "sp_ReporteDePagoYDoctosRelacionados40PPD"
            adpAVI7N3.SelectCommand = cmdAVI7N3
            adpAVI7N3.Fill(DSAVI7N, "PagYDocRel")

            cmdAVI7N3.CommandText = "sp_ReporteDeImpuestosPFacturacion40PPD"
            adpAVI7N3.SelectCommand = cmdAVI7N3
            adpAVI7N3.Fill(DSAVI7N, "ImpuestosP")

        End Using

        ' IdVentaE is taken from the first Factura row; a missing row leaves it 0, and every later
        ' lookup chains from that 0.
        If DSAVI7N.Tables.Contains("Factura") AndAlso DSAVI7N.Tables("Factura").Rows.Count > 0 Then
            IdVentaE = CInt(DSAVI7N.Tables("Factura").Rows(0)("IdVentaE"))
        End If

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_DatosVenta"
            }

            cmdAVI7N.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "DatosVenta")

            ' sp_ObtenerIdFacturaEXIdVentaE reuses the @IdVentaE parameter already on the command,
            ' so FacturaOrigen is keyed by the same sale as DatosVenta.
            cmdAVI7N.CommandText = "sp_ObtenerIdFacturaEXIdVentaE"
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "FacturaOrigen")

        End Using

        ' Almacen and Cliente are read from the sale row and feed the Generales, Almacen and
        ' Cliente lookups below. A DBNull in either column becomes an empty string through
        ' ToString, and CInt then throws.
        If DSAVI7N.Tables.Contains("DatosVenta") AndAlso DSAVI7N.Tables("DatosVenta").Rows.Count > 0 Then
            Almacen = CInt(DSAVI7N.Tables("DatosVenta").Rows(0)("Almacen").ToString.Trim)
            Cliente = CInt(DSAVI7N.Tables("DatosVenta").Rows(0)("Cliente").ToString.Trim)
        End If

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_ConsultaDatosGeneralesPorAlmacen"
            }

            cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "Generales")

            ' sp_DatosAlmacen reuses the @Almacen parameter added for the Generales lookup.
            cmdAVI7N.CommandText = "sp_DatosAlmacen"
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "Almacen")

        End Using

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_DatosCliente"
            }

            cmdAVI7N.Parameters.AddWithValue("@Cliente", Cliente)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "Cliente")

        End Using

        ' IdFacturaOriginal is the IdFacturaE of the invoice found through the sale, so it can
        ' differ from the IdFacturaE passed in; with no FacturaOrigen row it stays 0.
        If DSAVI7N.Tables.Contains("FacturaOrigen") AndAlso DSAVI7N.Tables("FacturaOrigen").Rows.Count > 0 Then
            IdFacturaOriginal = CInt(DSAVI7N.Tables("FacturaOrigen").Rows(0)("IdFacturaE").ToString.Trim)
        End If

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            Dim adpAVI7N As New OleDbDataAdapter
            Dim cmdAVI7N As New OleDbCommand With {
                .Connection = cnnAVI7N,
                .CommandType = CommandType.StoredProcedure,
                .CommandTimeout = 60,
                .CommandText = "sp_ReporteDeImpuestosDRFacturacion40PPD"
            }

            ' ImpuestosDR is looked up by IdFacturaOriginal alone, with no IdAbonoE, unlike the
            ' four report procedures at the top of this method.
            cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaOriginal)
            adpAVI7N.SelectCommand = cmdAVI7N
            adpAVI7N.Fill(DSAVI7N, "ImpuestosDR")

        End Using

        Return DSAVI7N
    End Function

#End Region

#Region "GRABAR"
    ''' <summary>
    ''' Writes the payment complement header for a sale (IdVentaE) and a payment (IdAbonoE), with
    ''' TipoDeFactura passed as text. The procedure's rows come back through an open reader that the
    ''' caller must consume and close; that reader is the only route by which results from
    ''' sp_GrabarDatosComprobante40PPD reach the caller.
    ''' </summary>
    Public Function GrabarDatosComprobante40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer, ByVal TipoDeFactura As String) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosComprobante40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@TipoDeFactura", TipoDeFactura)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Writes one concept line under IdFacturaE and IdFacturaD. Text values go through
    ''' oProcGenerales.ValidaNulosCampoA and amounts through ValidaNulosCampoN before binding, so
    ''' the procedure receives the helpers' output rather than the raw arguments. The untyped
    ''' arguments are Object, so their bound type depends on what the helpers return. All nineteen
    ''' values, ids included, are positional; the four ACuentaTerceros values go last.
    ''' </summary>
    Public Function GrabarDatosConcepto40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdFacturaD As Integer, ByVal ClaveProdServ As Object, ByVal NoIdentificacion As Object, ByVal Cantidad As Decimal, ByVal ClaveUnidad As Object, ByVal Unidad As Object, ByVal Descripcion As Object, ByVal ValorUnitario As Decimal, ByVal Importe As Decimal, ByVal Descuento As Decimal, ByVal CuentaPredial As Object, ByVal ImpuestosRetenidos As Decimal, ByVal ImpuestosTrasladados As Decimal, ByVal ObjetoImp As Object, ByVal RFCACuentaTerceros As Object, ByVal NombreACuentaTerceros As Object, ByVal RegimenFiscalACuentaTerceros As Object, ByVal DomicilioFiscalACuentaTerceros As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosConcepto40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaD", IdFacturaD)
        cmdAVI7N.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(ClaveProdServ))
        cmdAVI7N.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(NoIdentificacion))
        cmdAVI7N.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(Cantidad))
        ' ClaveUnidad, Unidad and Descripcion pass True as the helper's second argument, while
        ' ClaveProdServ and NoIdentificacion above pass nothing; the flag is chosen field by
        ' field.
        cmdAVI7N.Parameters.AddWithValue("@ClaveUnidad", oProcGenerales.ValidaNulosCampoA(ClaveUnidad, True))
        cmdAVI7N.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(Unidad, True))
        cmdAVI7N.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        cmdAVI7N.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(ValorUnitario))
        cmdAVI7N.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(Importe))
        cmdAVI7N.Parameters.AddWithValue("@Descuento", oProcGenerales.ValidaNulosCampoN(Descuento))
        cmdAVI7N.Parameters.AddWithValue("@CuentaPredial", oProcGenerales.ValidaNulosCampoN(CuentaPredial))
        cmdAVI7N.Parameters.AddWithValue("@ImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(ImpuestosRetenidos))
        cmdAVI7N.Parameters.AddWithValue("@ImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(ImpuestosTrasladados))
        cmdAVI7N.Parameters.AddWithValue("@ObjetoImp", oProcGenerales.ValidaNulosCampoA(ObjetoImp))
        cmdAVI7N.Parameters.AddWithValue("@RfcACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RFCACuentaTerceros))
        cmdAVI7N.Parameters.AddWithValue("@NombreACuentaTerceros", oProcGenerales.ValidaNulosCampoA(NombreACuentaTerceros))
        cmdAVI7N.Parameters.AddWithValue("@RegimenFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RegimenFiscalACuentaTerceros))
        cmdAVI7N.Parameters.AddWithValue("@DomicilioFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(DomicilioFiscalACuentaTerceros))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Without an As clause the return type is Object, and the value handed back is the open reader
    ''' from sp_GrabarUUIDRelacionados40PPD. Each call stores one related UUID and its
    ''' TipoDeRelacion under IdFacturaE, IdAbonoE and Secuencia, so a list of related documents
    ''' takes one call per entry, each with its own Secuencia.
    ''' </summary>
    Public Function GrabarUUIDRelacionados40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal Secuencia As Integer, ByVal TipoDeRelacion As String, ByVal UUID As String)
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarUUIDRelacionados40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmdAVI7N.Parameters.AddWithValue("@TipoDeRelacion", oProcGenerales.ValidaNulosCampoA(TipoDeRelacion))
        cmdAVI7N.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Stores the stamp data for the invoice keyed by Almacen, Caja, Operacion and Consecutivo.
    ''' That data covers version, UUID, stamp date, provider RFC, legend, both seals, the
    ''' certificate number, the QR code and the original string. The text values go through
    ''' ValidaNulosCampoA without a second argument. CodigoQR is bound as declared, a single Byte.
    ''' RegrabarDatosComplementoTFD40PPD takes the same values keyed by IdFacturaE and IdAbonoE
    ''' instead.
    ''' </summary>
    Public Function GrabarDatosComplementoTFD40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Version As String, ByVal UUID As String, ByVal FechaTimbrado As String, ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object, ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object, ByVal CodigoQR As Byte, ByVal CadenaOriginal As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosComplementoTFD40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version))
        cmdAVI7N.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID))
        cmdAVI7N.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado))
        cmdAVI7N.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif))
        cmdAVI7N.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda))
        cmdAVI7N.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD))
        cmdAVI7N.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT))
        cmdAVI7N.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT))
        cmdAVI7N.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        cmdAVI7N.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    Public Function GrabarDatosDoctoRelacionado40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal IdPagoE As Integer, ByVal IdDocumento As Object, ByVal Serie As Object, ByVal Folio As Object, ByVal MonedaDR As Object, ByVal EquivalenciaDR As Decimal, ByVal NumParcialidad As Integer, ByVal ImpSaldAnt As Decimal, ByVal ImpPagado As Decimal, ByVal ImpSaldoInsoluto As Decimal, ByVal ObjetoImp As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosDoctoRelacionado40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@IdPagoE", IdPagoE)
        cmdAVI7N.Parameters.AddWithValue("@IdDocumento", oProcGenerales.ValidaNulosCampoA(IdDocumento, True))
        cmdAVI7N.Parameters.AddWithValue("@Serie", oProcGenerales.ValidaNulosCampoA(Serie, True))
        cmdAVI7N.Parameters.AddWithValue("@Folio", oProcGenerales.ValidaNulosCampoA(Folio, True))
        cmdAVI7N.Parameters.AddWithValue("@MonedaDR", oProcGenerales.ValidaNulosCampoA(MonedaDR, True))
        cmdAVI7N.Parameters.AddWithValue("@EquivalenciaDR", oProcGenerales.ValidaNulosCampoN(EquivalenciaDR, True))
        cmdAVI7N.Parameters.AddWithValue("@SaldoAnterior", oProcGenerales.ValidaNulosCampoN(ImpSaldAnt, True))
        cmdAVI7N.Parameters.AddWithValue("@ImporteDeAbono", oProcGenerales.ValidaNulosCampoN(ImpPagado, True))
        cmdAVI7N.Parameters.AddWithValue("@SaldoInsoluto", oProcGenerales.ValidaNulosCampoN(ImpSaldoInsoluto, True))
        cmdAVI7N.Parameters.AddWithValue("@ObjetoImp", oProcGenerales.ValidaNulosCampoA(ObjetoImp, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Writes a DRRT tax line for one payment line keyed by IdFacturaE, IdAbonoE and IdPagoE. Base,
    ''' tasa, importe and Porcentaje go through ValidaNulosCampoN and impuesto through
    ''' ValidaNulosCampoA, while TipoDeImpuesto and ClaveImpuesto are bound raw. For a consistent
    ''' line, importe equals Base times tasa, for example 1000.00 times 0.16 gives 160.00. The
    ''' values are stored as given, not recomputed.
    ''' </summary>
    Public Function GrabarDatosImpuestosDRRT40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal IdPagoE As Integer, ByVal Base As Decimal, ByVal TipoDeImpuesto As String, ByVal impuesto As Object, ByVal TipoFactor As Object, ByVal tasa As Decimal, ByVal importe As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosImpuestosDRRT40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@IdPagoE", IdPagoE)
        cmdAVI7N.Parameters.AddWithValue("@Base", oProcGenerales.ValidaNulosCampoN(Base))
        cmdAVI7N.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmdAVI7N.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        cmdAVI7N.Parameters.AddWithValue("@TipoFactor", TipoFactor)
        cmdAVI7N.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa))
        cmdAVI7N.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe))
        cmdAVI7N.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        cmdAVI7N.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Retention line for a payment, with the same three-value key as
    ''' GrabarDatosImpuestosDRRT40PPD. No Base or tasa is sent, only TipoDeImpuesto, the tax, its
    ''' amount, ClaveImpuesto and Porcentaje, in that order.
    ''' </summary>
    Public Function GrabarDatosImpuestosRPRT40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal IdPagoE As Integer, ByVal TipoDeImpuesto As String, ByVal impuesto As Object, ByVal importe As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosImpuestosRPRT40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@IdPagoE", IdPagoE)
        cmdAVI7N.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmdAVI7N.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        cmdAVI7N.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe))
        cmdAVI7N.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        cmdAVI7N.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Takes the same arguments in the same binding order as GrabarDatosImpuestosDRRT40PPD but
    ''' sends them to sp_GrabarDatosImpuestosTPRT40PPD. The two methods differ only in procedure
    ''' name, so a parameter added to one procedure needs the matching line added here at the same
    ''' position.
    ''' </summary>
    Public Function GrabarDatosImpuestosTPRT40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal IdPagoE As Integer, ByVal Base As Decimal, ByVal TipoDeImpuesto As String, ByVal impuesto As Object, ByVal TipoFactor As Object, ByVal tasa As Decimal, ByVal importe As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosImpuestosTPRT40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@IdPagoE", IdPagoE)
        cmdAVI7N.Parameters.AddWithValue("@Base", oProcGenerales.ValidaNulosCampoN(Base))
        cmdAVI7N.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmdAVI7N.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        cmdAVI7N.Parameters.AddWithValue("@TipoFactor", TipoFactor)
        cmdAVI7N.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa))
        cmdAVI7N.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe))
        cmdAVI7N.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        cmdAVI7N.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    Public Function GrabarDatosInformacionAduanera40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer, ByVal IANumeroDePedimento As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosIAXConcepto40PPD")
        cmdAVI7N.Parameters.AddWithValue("@Credito", Credito)
        cmdAVI7N.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        cmdAVI7N.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmdAVI7N.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumeroDePedimento, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Writes a part line under Credito, NumeroDeAbono and Secuencia. The binding order differs
    ''' from the signature: PCantidad is listed first there, but the procedure receives
    ''' ClaveProdServ, NoIdentificacion, Cantidad, Unidad, Descripcion, ValorUnitario and Importe in
    ''' that order. The AddWithValue sequence, not the argument list, is what must match the
    ''' procedure.
    ''' </summary>
    Public Function GrabarDatosParte40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer, ByVal PCantidad As Decimal, ByVal PClaveProdServ As Object, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosParte40PPD")
        cmdAVI7N.Parameters.AddWithValue("@Credito", Credito)
        cmdAVI7N.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        cmdAVI7N.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmdAVI7N.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(PClaveProdServ))
        cmdAVI7N.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        cmdAVI7N.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(PCantidad))
        cmdAVI7N.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        cmdAVI7N.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        cmdAVI7N.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario))
        cmdAVI7N.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(PImporte))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Stores the payment complement totals for IdFacturaE and IdAbonoE. Every value is bound raw,
    ''' with no helper, and nothing is summed here: the caller supplies each total. IVA is split
    ''' into base and tax pairs for the 16, 8 and 0 rates, plus an exempt base with no tax. For a
    ''' consistent pair, the tax is the base times the rate, e.g. 2500.00 at 16 percent gives
    ''' 400.00. Version is untyped, so its parameter type follows its runtime value.
    ''' </summary>
    Public Function GrabarDatosComplementoPagoTotales40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal Version As Object, ByVal TotalRetencionesIVA As Decimal, ByVal TotalRetencionesISR As Decimal, ByVal TotalRetencionesIEPS As Decimal, ByVal TotalTrasladosBaseIVA16 As Decimal, ByVal TotalTrasladosImpuestoIVA16 As Decimal, ByVal TotalTrasladosBaseIVA8 As Decimal, ByVal TotalTrasladosImpuestoIVA8 As Decimal, ByVal TotalTrasladosBaseIVA0 As Decimal, ByVal TotalTrasladosImpuestoIVA0 As Decimal, ByVal TotalTrasladosBaseIVAExento As Decimal, ByVal MontoTotalPagos As Decimal) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosComplementoPagoTotales40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@Version", Version)
        cmdAVI7N.Parameters.AddWithValue("@TotalRetencionesIVA", TotalRetencionesIVA)
        cmdAVI7N.Parameters.AddWithValue("@TotalRetencionesISR", TotalRetencionesISR)
        cmdAVI7N.Parameters.AddWithValue("@TotalRetencionesIEPS", TotalRetencionesIEPS)
        cmdAVI7N.Parameters.AddWithValue("@TotalTrasladosBaseIVA16", TotalTrasladosBaseIVA16)
        cmdAVI7N.Parameters.AddWithValue("@TotalTrasladosImpuestoIVA16", TotalTrasladosImpuestoIVA16)
        cmdAVI7N.Parameters.AddWithValue("@TotalTrasladosBaseIVA8", TotalTrasladosBaseIVA8)
        cmdAVI7N.Parameters.AddWithValue("@TotalTrasladosImpuestoIVA8", TotalTrasladosImpuestoIVA8)
        cmdAVI7N.Parameters.AddWithValue("@TotalTrasladosBaseIVA0", TotalTrasladosBaseIVA0)
        cmdAVI7N.Parameters.AddWithValue("@TotalTrasladosImpuestoIVA0", TotalTrasladosImpuestoIVA0)
        cmdAVI7N.Parameters.AddWithValue("@TotalTrasladosBaseIVAExento", TotalTrasladosBaseIVAExento)
        cmdAVI7N.Parameters.AddWithValue("@MontoTotalPagos", MontoTotalPagos)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    Public Function GrabarDatosComplementoPago40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal FechaPago As Object, ByVal FormaDePagoP As Object, ByVal Moneda As Object, ByVal TipoCambioP As Decimal, ByVal Monto As Decimal, ByVal NumOperacion As Object, ByVal RfcEmisorCtaOrd As Object, ByVal Institucion As Object, ByVal CtaOrdenante As Object, ByVal RfcEmisorCtaBen As Object, ByVal CtaBeneficiario As Object, ByVal TipoCadPago As Object, ByVal CertPago As Object, ByVal CadPago As Object, ByVal SelloPago As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosComplementoPago40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        ' FechaPago is an Object, so .trim is resolved at run time and a Nothing value throws. For
        ' a value shaped yyyy-MM-ddTHH:mm:ss, Mid from 1 for 10 gives yyyy-MM-dd, character 11
        ' (the separator) is skipped, and Mid from 12 for 8 gives HH:mm:ss. A value of eleven
        ' characters or fewer yields an empty time, because Mid returns an empty string when the
        ' start lies past the end.
        cmdAVI7N.Parameters.AddWithValue("@FechaDelPago", Mid(FechaPago.trim, 1, 10))
        cmdAVI7N.Parameters.AddWithValue("@HoraDelPago", Mid(FechaPago.trim, 12, 8))
        cmdAVI7N.Parameters.AddWithValue("@FormaDePagoP", FormaDePagoP)
        cmdAVI7N.Parameters.AddWithValue("@MonedaP", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        cmdAVI7N.Parameters.AddWithValue("@TipoDeCambioP", TipoCambioP)
        cmdAVI7N.Parameters.AddWithValue("@Monto", Monto)
        cmdAVI7N.Parameters.AddWithValue("@Documento", oProcGenerales.ValidaNulosCampoA(NumOperacion, True))
        cmdAVI7N.Parameters.AddWithValue("@RfcEmisorCuentaOrdenante", oProcGenerales.ValidaNulosCampoA(RfcEmisorCtaOrd, True))
        cmdAVI7N.Parameters.AddWithValue("@Institucion", oProcGenerales.ValidaNulosCampoA(Institucion, True))
        cmdAVI7N.Parameters.AddWithValue("@NomBancoOrdExt", "")
        cmdAVI7N.Parameters.AddWithValue("@CtaOrdenante", oProcGenerales.ValidaNulosCampoA(CtaOrdenante, True))
        cmdAVI7N.Parameters.AddWithValue("@RfcEmisorCtaBen", oProcGenerales.ValidaNulosCampoA(RfcEmisorCtaBen, True))
        cmdAVI7N.Parameters.AddWithValue("@CtaBeneficiario", oProcGenerales.ValidaNulosCampoA(CtaBeneficiario, True))
        cmdAVI7N.Parameters.AddWithValue("@TipoCadenaPago", oProcGenerales.ValidaNulosCampoA(TipoCadPago, True))
        cmdAVI7N.Parameters.AddWithValue("@CertPago", oProcGenerales.ValidaNulosCampoA(CertPago, True))
        cmdAVI7N.Parameters.AddWithValue("@CadPago", oProcGenerales.ValidaNulosCampoA(CadPago, True))
        cmdAVI7N.Parameters.AddWithValue("@SelloPago", oProcGenerales.ValidaNulosCampoA(SelloPago, False))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Records a customs document number for a part through sp_GrabarDatosIAXParte40PPD. It uses
    ''' the same Credito, NumeroDeAbono and Secuencia key as GrabarDatosInformacionAduanera40PPD,
    ''' which stores the concept-level number.
    ''' </summary>
    Public Function GrabarDatosIAPorParte40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer, ByVal PIANumeroDePedimento As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosIAXParte40PPD")
        cmdAVI7N.Parameters.AddWithValue("@Credito", Credito)
        cmdAVI7N.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        cmdAVI7N.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmdAVI7N.Parameters.AddWithValue("@NumeroDePedimento", oProcGenerales.ValidaNulosCampoA(PIANumeroDePedimento, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Stores the addenda text under the same four-value invoice key as GrabarDatosXML40, with the
    ''' text passed through ValidaNulosCampoA.
    ''' </summary>
    Public Function GrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosAdenda40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Stores the XML under the invoice key. XML is untyped and bound raw, so a String goes as text
    ''' and a Byte array as binary, depending on what the caller passes.
    ''' </summary>
    Public Function GrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal XML As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarDatosXML40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@XML", XML)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Stores the PDF, the stamped XML and the cancellation XML, each with its file name, under
    ''' Credito and NumeroDeAbono, in a single procedure call.
    ''' </summary>
    Public Function GrabarPDFyXML40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal NombrePDF As String, ByVal FacturaPDF As Byte(), ByVal NombreXML As String, ByVal FacturaXML As Byte(), ByVal NombreXMLC As String, ByVal XMLCancelacion As Byte()) As Boolean
        Dim factura As Boolean = False

        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_GrabarFacturaPDF_XML_XMLC_PPD")
        cmdAVI7N.Parameters.AddWithValue("@Credito", Credito)
        cmdAVI7N.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        cmdAVI7N.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        ' IIf evaluates both branches and returns Object. A missing array is replaced by
        ' DBNull.Value, so the parameter carries an explicit database NULL; the same applies to
        ' the two arrays below.
        cmdAVI7N.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF), DBNull.Value, FacturaPDF))
        cmdAVI7N.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        cmdAVI7N.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML), DBNull.Value, FacturaXML))
        cmdAVI7N.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        cmdAVI7N.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion), DBNull.Value, XMLCancelacion))

        AbrirConexion(cnxAVI7N)
        cmdAVI7N.ExecuteReader()
        Return factura
    End Function

    ''' <summary>
    ''' Writes a whole invoice in eight procedure calls on one connection, all under Almacen, Caja,
    ''' Operacion and Consecutivo. The header goes first, then a concept, a customs entry, a part, a
    ''' customs entry for a part, a tax line, the addenda and the XML. Each step takes only the
    ''' arguments it needs, so one invocation supplies one set of values per level.
    ''' </summary>
    Public Function TSGrabarFactura40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal TipoDeFactura As String, ByVal cSecuencia As Integer, ByVal cCantidad As Decimal, ByVal cUnidad As Object, ByVal cNoIdentificacion As Object, ByVal cDescripcion As Object, ByVal cValorUnitario As Decimal, ByVal cImporte As Decimal, ByVal cCuentaPredial As Object, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal IAValorUnitario As Decimal, ByVal IAImporte As Decimal, ByVal IACuentaPredial As Object, ByVal IAIR_Importe As Decimal, ByVal IAIT_Importe As Decimal, ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal, ByVal SecuenciaPIA As Integer, ByVal PIASecuenciaIA As Integer, ByVal PIANumero As Object, ByVal PIAFecha As Object, ByVal PIAAduana As Object, ByVal PIAValorUnitario As Decimal, ByVal PIAImporte As Decimal, ByVal PIACuentaPredial As Object, ByVal PIAIR_Importe As Decimal, ByVal PIAIT_Importe As Decimal, ByVal SecuenciaI As Integer, ByVal iSecuenciaRT As Integer, ByVal iTipoDeImpuesto As String, ByVal iImpuesto As Object, ByVal iTasa As Decimal, ByVal iImporte As Decimal, ByVal Adenda As Object, ByVal XML As Object) As DataSet
        Dim dsFac40 As DataSet = Nothing
        Dim cnxAVI7N As New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)

        Using cnnAVI7N As New OleDbConnection(cnxAVI7N.ConnectionString)
            ' Every command below runs on this single connection, opened once before the first
            ' step, and in one transaction.
            AbrirConexion(cnnAVI7N)
            Dim trnAVI7N As OleDbTransaction = cnnAVI7N.BeginTransaction()

            ' Ejecutar las operaciones INSERT.
            Try

                Dim cmdAVI7N As New OleDbCommand
                ' The header is written first; every later step is keyed by the same four values.
                PrepararComandoPA(cnnAVI7N, cmdAVI7N, "sp_GrabarDatosComprobante40")
                cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
                cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
                cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
                cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmdAVI7N.Parameters.AddWithValue("@TipoDeFactura", TipoDeFactura)
                cmdAVI7N.Transaction = trnAVI7N
                cmdAVI7N.ExecuteNonQuery()
                ' Each command is disposed and replaced with a new one, so no parameters carry
                ' over to the next procedure, unlike the DS methods, which reuse one command.
                cmdAVI7N.Dispose()

                cmdAVI7N = New OleDbCommand
                PrepararComandoPA(cnnAVI7N, cmdAVI7N, "sp_GrabarDatosConceptos40")
                cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
                cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
                cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
                cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmdAVI7N.Parameters.AddWithValue("@TipoDeFactura", cSecuencia)
                cmdAVI7N.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cCantidad))
                cmdAVI7N.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(cUnidad, True))
                cmdAVI7N.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(cNoIdentificacion, True))
                cmdAVI7N.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(cDescripcion, True))
                cmdAVI7N.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(cValorUnitario))
                cmdAVI7N.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(cImporte))
                cmdAVI7N.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cCuentaPredial))
                cmdAVI7N.Transaction = trnAVI7N
                cmdAVI7N.ExecuteNonQuery()
                cmdAVI7N.Dispose()

                cmdAVI7N = New OleDbCommand
                ' Customs entry for the concept: SecuenciaIA selects the entry, and only its
                ' number, date and customs office are sent.
                PrepararComandoPA(cnnAVI7N, cmdAVI7N, "sp_GrabarDatosInformacionAduanera40")
                cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
                cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
                cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
                cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmdAVI7N.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
                cmdAVI7N.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
                cmdAVI7N.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
                cmdAVI7N.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
                cmdAVI7N.Transaction = trnAVI7N
                cmdAVI7N.ExecuteNonQuery()
                cmdAVI7N.Dispose()

                cmdAVI7N = New OleDbCommand
                ' Part data: SecuenciaP selects the part, followed by quantity, unit, identifier,
                ' description, unit value and amount in that order.
                PrepararComandoPA(cnnAVI7N, cmdAVI7N, "sp_GrabarDatosParte40")
                cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
                cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
                cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
                cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmdAVI7N.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
                cmdAVI7N.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad))
                cmdAVI7N.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
                cmdAVI7N.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
                cmdAVI7N.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
                cmdAVI7N.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario))
                cmdAVI7N.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte))
                cmdAVI7N.Transaction = trnAVI7N
                cmdAVI7N.ExecuteNonQuery()
                cmdAVI7N.Dispose()

                cmdAVI7N = New OleDbCommand
                PrepararComandoPA(cnnAVI7N, cmdAVI7N, "sp_GrabarDatosPInformacionAduanera40")
                cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
                cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
                cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
                cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                ' SecuenciaPIA binds as @SecuenciaP and PIASecuenciaIA as @SecuenciaIA, which ties
                ' this customs entry to a part rather than directly to the concept.
                cmdAVI7N.Parameters.AddWithValue("@SecuenciaP", SecuenciaPIA)
                cmdAVI7N.Parameters.AddWithValue("@SecuenciaIA", PIASecuenciaIA)
                cmdAVI7N.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(PIANumero, True))
                cmdAVI7N.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(PIAFecha, True))
                cmdAVI7N.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(PIAAduana, True))
                cmdAVI7N.Transaction = trnAVI7N
                cmdAVI7N.ExecuteNonQuery()
                cmdAVI7N.Dispose()

                cmdAVI7N = New OleDbCommand
                PrepararComandoPA(cnnAVI7N, cmdAVI7N, "sp_GrabarDatosImpuestosRT40")
                cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
                cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
                cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
                cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                ' SecuenciaI binds as @Secuencia and iSecuenciaRT as @SecuenciaRT. iImporte is the
                ' only amount in this step that passes True to ValidaNulosCampoN.
                cmdAVI7N.Parameters.AddWithValue("@Secuencia", SecuenciaI)
                cmdAVI7N.Parameters.AddWithValue("@SecuenciaRT", iSecuenciaRT)
                cmdAVI7N.Parameters.AddWithValue("@TipoDeImpuesto", iTipoDeImpuesto)
                cmdAVI7N.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(iImpuesto, True))
                cmdAVI7N.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(iTasa))
                cmdAVI7N.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(iImporte, True))
                cmdAVI7N.Transaction = trnAVI7N
                cmdAVI7N.ExecuteNonQuery()
                cmdAVI7N.Dispose()

                cmdAVI7N = New OleDbCommand
                ' The addenda and the XML go last, using the same procedures and key as
                ' GrabarDatosAdenda40 and GrabarDatosXML40.
                PrepararComandoPA(cnnAVI7N, cmdAVI7N, "sp_GrabarDatosAdenda40")
                cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
                cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
                cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
                cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmdAVI7N.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
                cmdAVI7N.Transaction = trnAVI7N
                cmdAVI7N.ExecuteNonQuery()
                cmdAVI7N.Dispose()

                cmdAVI7N = New OleDbCommand
                PrepararComandoPA(cnnAVI7N, cmdAVI7N, "sp_GrabarDatosXML40")
                cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
                cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
                cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
                cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmdAVI7N.Parameters.AddWithValue("@XML", XML)
                cmdAVI7N.Transaction = trnAVI7N
                cmdAVI7N.ExecuteNonQuery()
                cmdAVI7N.Dispose()
                trnAVI7N.Commit()

            Catch ex As Exception
                trnAVI7N.Rollback()
                Throw
            End Try

        End Using

        ' Regresar los medios al invocador.
        Return dsFac40
    End Function

    ''' <summary>
    ''' Rewrites the payment complement header under IdFacturaE and IdAbonoE: version, serie, folio,
    ''' date, seal, certificate number and certificate, subtotal, currency, total, amount in words,
    ''' voucher type, export code, issue place and confirmation. The text fields pass
    ''' ValidaNulosCampoA with True; Subtotal and Total go through ValidaNulosCampoN.
    ''' </summary>
    Public Function RegrabarDatosComprobante40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal Version As Object, ByVal Serie As Object, ByVal Folio As Object, ByVal Fecha As Object, ByVal Sello As Object, ByVal NoCertificado As Object, ByVal Certificado As Object, ByVal Subtotal As Decimal, ByVal Moneda As Object, ByVal Total As Decimal, ByVal ImporteEnLetra As Object, ByVal TipoDeComprobante As Object, ByVal Exportacion As Object, ByVal LugarExpedicion As Object, ByVal Confirmacion As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosComprobante40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, True))
        cmdAVI7N.Parameters.AddWithValue("@serie", oProcGenerales.ValidaNulosCampoA(Serie, True))
        cmdAVI7N.Parameters.AddWithValue("@folio", oProcGenerales.ValidaNulosCampoN(Folio))
        cmdAVI7N.Parameters.AddWithValue("@fecha", oProcGenerales.ValidaNulosCampoA(Fecha, True))
        cmdAVI7N.Parameters.AddWithValue("@sello", oProcGenerales.ValidaNulosCampoA(Sello, True))
        cmdAVI7N.Parameters.AddWithValue("@noCertificado", oProcGenerales.ValidaNulosCampoA(NoCertificado, True))
        cmdAVI7N.Parameters.AddWithValue("@Certificado", oProcGenerales.ValidaNulosCampoA(Certificado, True))
        cmdAVI7N.Parameters.AddWithValue("@subtotal", oProcGenerales.ValidaNulosCampoN(Subtotal))
        cmdAVI7N.Parameters.AddWithValue("@Moneda", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        cmdAVI7N.Parameters.AddWithValue("@total", oProcGenerales.ValidaNulosCampoN(Total))
        cmdAVI7N.Parameters.AddWithValue("@ImporteEnLetra", oProcGenerales.ValidaNulosCampoA(ImporteEnLetra, True))
        cmdAVI7N.Parameters.AddWithValue("@tipoDeComprobante", oProcGenerales.ValidaNulosCampoA(TipoDeComprobante, True))
        cmdAVI7N.Parameters.AddWithValue("@Exportacion", oProcGenerales.ValidaNulosCampoA(Exportacion, True))
        cmdAVI7N.Parameters.AddWithValue("@lugarExpedicion", oProcGenerales.ValidaNulosCampoA(LugarExpedicion, True))
        cmdAVI7N.Parameters.AddWithValue("@Confirmacion", oProcGenerales.ValidaNulosCampoA(Confirmacion, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Rewrites the issuer data for IdFacturaE and IdAbonoE: number, RFC, name and fiscal regime.
    ''' rfc and nombre arrive as Object and reach the helper unconverted.
    ''' </summary>
    Public Function RegrabarDatosEmisor40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal Numero As Integer, ByVal rfc As Object, ByVal nombre As Object, ByVal RegimenFiscal As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosEmisor40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@Emisor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        cmdAVI7N.Parameters.AddWithValue("@Emisor_rfc", oProcGenerales.ValidaNulosCampoA(rfc, True))
        cmdAVI7N.Parameters.AddWithValue("@Emisor_nombre", oProcGenerales.ValidaNulosCampoA(nombre, True))
        ' CStr runs before the helper, so Nothing becomes an empty string first, and a DBNull
        ' argument throws InvalidCastException here before any parameter is sent.
        cmdAVI7N.Parameters.AddWithValue("@Emisor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(CStr(RegimenFiscal), True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    Public Function RegrabarDatosReceptor40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal Numero As Integer, ByVal Rfc As Object, ByVal Nombre As Object, ByVal ResidenciaFiscal As Object, ByVal NumRegIdTrib As Object, ByVal UsoCFDI As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosReceptor40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@Receptor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        cmdAVI7N.Parameters.AddWithValue("@Receptor_rfc", oProcGenerales.ValidaNulosCampoA(Rfc, True))
        cmdAVI7N.Parameters.AddWithValue("@Receptor_nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        cmdAVI7N.Parameters.AddWithValue("@Receptor_pais", oProcGenerales.ValidaNulosCampoA(ResidenciaFiscal, True))
        cmdAVI7N.Parameters.AddWithValue("@Receptor_NumRegIdTrib", oProcGenerales.ValidaNulosCampoA(NumRegIdTrib, True))
        cmdAVI7N.Parameters.AddWithValue("@Receptor_UsoCFDI", oProcGenerales.ValidaNulosCampoA(UsoCFDI, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Stores the two tax totals for an invoice keyed by Almacen, Caja, Operacion and Consecutivo.
    ''' Both are computed by the caller and only passed through ValidaNulosCampoN.
    ''' </summary>
    Public Function RegrabarDatosTotalImpuestos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal totalImpuestosRetenidos As Decimal, ByVal totalImpuestosTrasladados As Decimal) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosTotalImpuestos40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@totalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(totalImpuestosRetenidos))
        cmdAVI7N.Parameters.AddWithValue("@totalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(totalImpuestosTrasladados))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Counterpart of GrabarDatosComplementoTFD40 keyed by IdFacturaE and IdAbonoE. CodigoQR is
    ''' untyped here, so it binds with the type of whatever the caller passes, whereas
    ''' GrabarDatosComplementoTFD40 declares it as Byte.
    ''' </summary>
    Public Function RegrabarDatosComplementoTFD40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal Version As String, ByVal UUID As String, ByVal FechaTimbrado As String, ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object, ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object, ByVal CodigoQR As Object, ByVal CadenaOriginal As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosComplementoTFD40PPD")
        cmdAVI7N.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmdAVI7N.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        cmdAVI7N.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version))
        cmdAVI7N.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID))
        cmdAVI7N.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado))
        cmdAVI7N.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif))
        cmdAVI7N.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda))
        cmdAVI7N.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD))
        cmdAVI7N.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT))
        cmdAVI7N.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT))
        cmdAVI7N.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        cmdAVI7N.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal))
        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    Public Function RegrabarDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal cantidad As Decimal, ByVal unidad As Object, ByVal noIdentificacion As Object, ByVal descripcion As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosConceptos40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cantidad))
        cmdAVI7N.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(unidad, True))
        cmdAVI7N.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(noIdentificacion, True))
        cmdAVI7N.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(descripcion, True))
        cmdAVI7N.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(valorUnitario))
        cmdAVI7N.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(Importe))
        cmdAVI7N.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cuentaPredial, True))
        cmdAVI7N.Parameters.AddWithValue("@IR_importe", oProcGenerales.ValidaNulosCampoN(IR_Importe))
        cmdAVI7N.Parameters.AddWithValue("@IT_importe", oProcGenerales.ValidaNulosCampoN(IT_Importe))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Rewrites one customs entry of a concept, selected by SecuenciaIA under the invoice key; only
    ''' its number, date and customs office are sent.
    ''' </summary>
    Public Function RegrabarDatosInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosInformacionAduanera40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        cmdAVI7N.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        cmdAVI7N.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        cmdAVI7N.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Rewrites one part selected by SecuenciaP; the values bind in the same order as the part step
    ''' of TSGrabarFactura40.
    ''' </summary>
    Public Function RegrabarDatosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosParte40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        cmdAVI7N.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad))
        cmdAVI7N.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        cmdAVI7N.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        cmdAVI7N.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        cmdAVI7N.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario))
        cmdAVI7N.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Rewrites a customs entry attached to a part, selected first by SecuenciaP and then by
    ''' SecuenciaIA, with the same three values as RegrabarDatosInformacionAduanera40.
    ''' </summary>
    Public Function RegrabarDatosPInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosPInformacionAduanera40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        cmdAVI7N.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        cmdAVI7N.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        cmdAVI7N.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Rewrites one tax line selected by Secuencia and SecuenciaRT under the invoice key.
    ''' TipoDeImpuesto goes raw, impuesto through ValidaNulosCampoA, and tasa and importe through
    ''' ValidaNulosCampoN.
    ''' </summary>
    Public Function RegrabarDatosImpuestosRT40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal SecuenciaRT As Integer, ByVal TipoDeImpuesto As String, ByVal impuesto As Object, ByVal tasa As Decimal, ByVal importe As Decimal) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosImpuestosRT40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmdAVI7N.Parameters.AddWithValue("@SecuenciaRT", SecuenciaRT)
        cmdAVI7N.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmdAVI7N.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        cmdAVI7N.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa))
        cmdAVI7N.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Takes the same arguments as GrabarDatosAdenda40 but sends them to sp_RegrabarDatosAdenda40;
    ''' the two methods differ only in procedure name.
    ''' </summary>
    Public Function RegrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosAdenda40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

    ''' <summary>
    ''' Takes the same arguments as GrabarDatosXML40, sent to sp_RegrabarDatosXML40, with XML again
    ''' bound raw so its runtime type decides the parameter type.
    ''' </summary>
    Public Function RegrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal XML As Object) As OleDbDataReader
        Dim cnxAVI7N As New OleDbConnection
        Dim cmdAVI7N As New OleDbCommand

        Dim drAVI7N As OleDbDataReader = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnxAVI7N)
        PrepararComandoPA(cnxAVI7N, cmdAVI7N, "sp_RegrabarDatosXML40")
        cmdAVI7N.Parameters.AddWithValue("@Almacen", Almacen)
        cmdAVI7N.Parameters.AddWithValue("@Caja", Caja)
        cmdAVI7N.Parameters.AddWithValue("@Operacion", Operacion)
        cmdAVI7N.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdAVI7N.Parameters.AddWithValue("@XML", XML)

        AbrirConexion(cnxAVI7N)
        drAVI7N = cmdAVI7N.ExecuteReader

        Return drAVI7N
    End Function

#End Region

End Class
End Namespace
