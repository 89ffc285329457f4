' Reads and writes CFDI 4.0 invoice data through OleDb stored procedures. Every public function
' except TSGrabarFactura40 follows one path: it stores the server and database names in the shared
' gSVR and gBDD, lets PrepararConexion and PrepararComandoPA build the connection and the
' stored-procedure command, adds parameters, opens with AbrirConexion and executes. Most Consulta
' functions pick rows by Almacen, Caja and Operacion, narrowed by Consecutivo and sequence
' numbers, and return an open reader. Grabar and Regrabar functions send values, most of them
' first passed through the clsProcGenerales helpers. The PDF and XML storage functions reduce a
' status row to a Boolean, and TSGrabarFactura40 runs eight writes in one transaction.
Option Strict Off
Option Explicit On

Imports clsProcGenerales
Imports System.Data.OleDb

Namespace clsALVIVIO
''' <summary>
''' Keeps no connection, command or reader between calls, because each function creates and opens
''' its own. One instance can therefore serve any number of calls in any order. The only state that
''' carries over is the helper instance below and the shared gSVR and gBDD, which every call
''' overwrites.
''' </summary>
Public Class clsMantCFDI40

    ''' <summary>
    ''' Each clsMantCFDI40 has one clsProcGenerales instance. The write functions use it to pass
    ''' values through ValidaNulosCampoA and ValidaNulosCampoN before they become parameters. The
    ''' Boolean second argument is chosen per field and differs between fields of the same call.
    ''' When adding a field, match the flag used for the same field elsewhere in this class.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales()

    Public Function ConsultaDatosComprobante40ACOC(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader

        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        ' The instances made by the New declarations are discarded here. oConn and oComm stay
        ' Nothing until PrepararConexion and PrepararComandoPA assign them through their
        ' arguments. They must assign them, because oComm.Parameters is used right afterwards with
        ' no check.
        oConn = Nothing
        oComm = Nothing

        ' gSVR and gBDD are not local, so the values assigned here remain after the call returns
        ' and are replaced by the next call of any function in this class. They are assigned
        ' before PrepararConexion runs, so anything it reads from them already holds this call's
        ' values.
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_DatosComprobante40")
        ' OleDb binds stored-procedure parameters by position, not by name. The order of these
        ' AddWithValue calls therefore has to follow the order of the procedure's parameters, and
        ' the names mostly document intent. Types are inferred from the values: Integer arguments
        ' go as 32-bit integers, and Operacion, a Long, goes as a 64-bit integer.
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' The connection is opened only after the command is fully built, so an exception while
        ' adding parameters happens before anything is opened.
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        ' No rows is not an error here. An empty result still returns a reader whose first Read
        ' gives False, so callers test Read or HasRows before using columns.
        Return Tabla

    End Function

    ''' <summary>
    ''' Same kind of lookup as ConsultaDatosComprobante40ACOC, but keyed by Folio and Serie instead
    ''' of Almacen, Caja, Operacion and Consecutivo. Folio, a Long, is sent as a 64-bit integer, and
    ''' only these two values reach sp_DatosComprobante40FS.
    ''' </summary>
    Public Function ConsultaDatosComprobante40FS(ByVal BDD As String, ByVal SVR As String, ByVal Folio As Long, ByVal Serie As Object) As OleDbDataReader

        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_DatosComprobante40FS")
        oComm.Parameters.AddWithValue("@Folio", Folio)
        ' Serie is passed exactly as received, without the clsProcGenerales helpers. The caller
        ' decides whether it arrives as a string, as DBNull.Value or as another type, and
        ' AddWithValue infers the parameter type from whatever object is given.
        oComm.Parameters.AddWithValue("@Serie", Serie)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Sends only Almacen, Caja and Operacion to sp_ConsultaDatosConceptos40ACO, so no Consecutivo
    ''' is part of the request. ConsultaDatosConcepto40 is the variant that adds that fourth key.
    ''' Example: Almacen 3, Caja 1, Operacion 1500 are the three positional values sent.
    ''' </summary>
    Public Function ConsultaDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosConceptos40ACO")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Same as ConsultaDatosConceptos40, with Consecutivo added as the fourth positional value for
    ''' sp_ConsultaDatosConcepto40ACO. The singular and plural function names call different
    ''' procedures, so check which one a caller needs.
    ''' </summary>
    Public Function ConsultaDatosConcepto40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosConcepto40ACO")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' First of three customs-information lookups that differ only in how many keys they send. This
    ''' one sends Almacen, Caja and Operacion, the S variant adds Consecutivo, and the SS variant
    ''' adds SecuenciaIA after that. Since binding is by position, each procedure receives exactly
    ''' its own count: three, four and five values respectively.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduanera40XACO(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosInformacionAduanera40XACO")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Four-key customs lookup: the three operation keys plus Consecutivo, in that order, sent to
    ''' sp_ConsultaDatosInformacionAduanera40XACOS.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduanera40XACOS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosInformacionAduanera40XACOS")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Five-key customs lookup. Example: Almacen 3, Caja 1, Operacion 1500, Consecutivo 2 and
    ''' SecuenciaIA 1 are sent as five positional values, with SecuenciaIA last.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduanera40XACOSS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosInformacionAduanera40XACOSS")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Reads parte rows by Almacen, Caja, Operacion and Consecutivo, with no SecuenciaP. It is the
    ''' four-key counterpart of ConsultaDatosConceptoParte40.
    ''' </summary>
    Public Function ConsultaDatosConceptosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection
        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosConceptosParte40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Adds SecuenciaP after the four concept keys. Example: Consecutivo 2 and SecuenciaP 3 travel
    ''' as the fourth and fifth values, after Almacen, Caja and Operacion.
    ''' </summary>
    Public Function ConsultaDatosConceptoParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDbDataReader

        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosConceptoParte40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Customs information keyed by the concept keys plus SecuenciaP, five values in all. It is
    ''' separate from the XACO family, which never sends SecuenciaP.
    ''' </summary>
    Public Function ConsultaDatosInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosInformacionAduaneraP40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Six-key variant of ConsultaDatosInformacionAduaneraP40 that also sends SecuenciaIA after
    ''' SecuenciaP. The two function names differ only in Dato versus Datos, so check which one a
    ''' caller uses.
    ''' </summary>
    Public Function ConsultaDatoInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatoInformacionAduaneraP40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        oComm.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Tax rows keyed by Almacen, Caja, Operacion and Consecutivo. ConsultaDatoImpuestosTR40 is the
    ''' five-key variant that adds Secuencia.
    ''' </summary>
    Public Function ConsultaDatosImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosImpuestosTR40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    Public Function ConsultaDatoImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Secuencia As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatoImpuestosTR40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Secuencia", Secuencia)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Complement data keyed by the three operation values only. ConsultaDatoComplemento40 is the
    ''' four-key variant that adds Consecutivo.
    ''' </summary>
    Public Function ConsultaDatosComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosComplemento40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Four-key complement lookup that sends Consecutivo after Almacen, Caja and Operacion to
    ''' sp_ConsultaDatoComplemento40.
    ''' </summary>
    Public Function ConsultaDatoComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatoComplemento40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Addenda lookup by the three operation keys. ConsultaDatoAdendas40 is the four-key variant.
    ''' </summary>
    Public Function ConsultaDatosAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosAdendas40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Addenda lookup for one Consecutivo. Apart from the procedure name, its parameter list
    ''' matches ConsultaDatoComplemento40 and ConsultaDatoXML40.
    ''' </summary>
    Public Function ConsultaDatoAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatoAdendas40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Reads stored XML data for one comprobante, keyed by the four operation values. Only a reader
    ''' is returned, so any conversion of the XML column is left to the caller.
    ''' </summary>
    Public Function ConsultaDatoXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatoXML40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Sends only IdVenta to sp_GrabarDatosComprobante40. TSGrabarFactura40 calls the same
    ''' procedure name with five values: Almacen, Caja, Operacion, Consecutivo and TipoDeFactura.
    ''' Because OleDb binds by position, check both call sites before changing that procedure's
    ''' parameter list.
    ''' </summary>
    Public Function GrabarDatosComprobante40(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer) As OleDbDataReader

        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosComprobante40")
        ' Writes in this class also return the procedure's reader, so any row the procedure
        ' selects after writing reaches the caller. A procedure that selects nothing yields an
        ' empty reader.
        oComm.Parameters.AddWithValue("@IdVenta", IdVenta)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    Public Function GrabarDatosConcepto40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal ClaveProdServ As Object, ByVal NoIdentificacion As Object, ByVal Cantidad As Decimal,
                                          ByVal ClaveUnidad As Object, ByVal Unidad As Object, ByVal Descripcion As Object, ByVal ValorUnitario As Decimal, ByVal Importe As Decimal, ByVal Descuento As Decimal, ByVal CuentaPredial As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosConcepto40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' ClaveProdServ, NoIdentificacion, ClaveUnidad, Unidad, Descripcion and CuentaPredial are
        ' typed Object. A DBNull taken from a data row can therefore be passed in unchanged and
        ' reaches the helper as is.
        oComm.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(ClaveProdServ, False))
        oComm.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(NoIdentificacion, True))
        oComm.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(Cantidad, False))
        oComm.Parameters.AddWithValue("@ClaveUnidad", oProcGenerales.ValidaNulosCampoA(ClaveUnidad, True))
        oComm.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(Unidad, True))
        oComm.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        oComm.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(ValorUnitario, False))
        oComm.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        oComm.Parameters.AddWithValue("@Descuento", oProcGenerales.ValidaNulosCampoN(Descuento, False))
        oComm.Parameters.AddWithValue("@CuentaPredial", oProcGenerales.ValidaNulosCampoA(CuentaPredial, False))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Writes the InformacionGlobal values of one invoice. Periodicidad uses flag False, while
    ''' Meses and Año use True, and all three are declared String. The IdFactura and Consecutivo
    ''' values come first, as in the other IdVentaE-based writes.
    ''' </summary>
    Public Function GrabarInformacionGlobal40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Periodicidad As String, ByVal Meses As String, ByVal Año As String) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarInformacionGlobal40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Periodicidad", oProcGenerales.ValidaNulosCampoA(Periodicidad, False))
        oComm.Parameters.AddWithValue("@Meses", oProcGenerales.ValidaNulosCampoA(Meses, True))
        oComm.Parameters.AddWithValue("@Año", oProcGenerales.ValidaNulosCampoA(Año, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Writes one related-UUID entry. The function is declared As Object, yet the value returned is
    ''' the OleDbDataReader from the procedure, so a caller has to cast it, or use late binding, to
    ''' reach reader members. TipoDeRelacion goes through ValidaNulosCampoA with False, and UUID
    ''' with True.
    ''' </summary>
    Public Function GrabarUUIDRelacionados40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal TipoDeRelacion As String, ByVal UUID As String) As Object
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarUUIDRelacionados40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@TipoDeRelacion", oProcGenerales.ValidaNulosCampoA(TipoDeRelacion, False))
        oComm.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Stores the ComplementoTFD values for the comprobante found by Almacen, Caja, Operacion and
    ''' Consecutivo. RegrabarDatosComplementoTFD40 does the same by IdFactura and Consecutivo. Every
    ''' value that goes through ValidaNulosCampoA uses flag False here.
    ''' </summary>
    Public Function GrabarDatosComplementoTFD40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Version As String, ByVal UUID As String, ByVal FechaTimbrado As String, ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object, ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object, ByVal CodigoQR As Byte, ByVal CadenaOriginal As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosComplementoTFD40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, False))
        oComm.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, False))
        oComm.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado, False))
        oComm.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif, False))
        oComm.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda, False))
        oComm.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD, False))
        oComm.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT, False))
        oComm.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT, False))
        ' CodigoQR is a single Byte passed directly, so AddWithValue sends it as an unsigned
        ' one-byte integer holding 0 to 255. It skips the helpers and, being a value type, can
        ' never be Nothing or DBNull here.
        oComm.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        oComm.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal, False))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Writes the ACuentaTerceros values for one concept line to sp_GrabarDatosACTXConcepto40,
    ''' keyed by IdFactura, Consecutivo and Secuencia. All four descriptive values are Object and
    ''' all use flag True.
    ''' </summary>
    Public Function GrabarDatosACuentaTerceros40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal RfcACuentaTerceros As Object, ByVal NombreACuentaTerceros As Object, ByVal RegimenFiscalACuentaTerceros As Object, ByVal DomicilioFiscalACuentaTerceros As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosACTXConcepto40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Secuencia", Secuencia)
        oComm.Parameters.AddWithValue("@RfcACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RfcACuentaTerceros, True))
        oComm.Parameters.AddWithValue("@NombreACuentaTerceros", oProcGenerales.ValidaNulosCampoA(NombreACuentaTerceros, True))
        oComm.Parameters.AddWithValue("@RegimenFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RegimenFiscalACuentaTerceros, True))
        oComm.Parameters.AddWithValue("@DomicilioFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(DomicilioFiscalACuentaTerceros, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    Public Function GrabarDatosInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal IANumeroDePedimento As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosIAXConcepto40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Secuencia", Secuencia)
        oComm.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumeroDePedimento, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Writes one CuentaPredial entry for a concept line with flag True. GrabarDatosConcepto40
    ''' passes its own CuentaPredial with flag False.
    ''' </summary>
    Public Function GrabarDatosCuentaPredial40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal CuentaPredial As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosCPXConcepto40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Secuencia", Secuencia)
        oComm.Parameters.AddWithValue("@CuentaPredial", oProcGenerales.ValidaNulosCampoA(CuentaPredial, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Writes one parte line. Values are bound in the procedure's order, not the argument order:
    ''' PClaveProdServ and PNoIdentificacion come before PCantidad even though the signature lists
    ''' PCantidad first. Keep that binding order when adding fields, because positional binding
    ''' would otherwise shift every later value.
    ''' </summary>
    Public Function GrabarDatosParte40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal PCantidad As Decimal, ByVal PClaveProdServ As Object, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosParte40")
        ' TSGrabarFactura40 also calls sp_GrabarDatosParte40, but it starts with Almacen, Caja,
        ' Operacion and Consecutivo instead of IdFactura and uses a different value order. Check
        ' both call sites when the procedure changes.
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Secuencia", Secuencia)
        oComm.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(PClaveProdServ, False))
        oComm.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        oComm.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
        oComm.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        oComm.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        oComm.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
        oComm.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(PImporte, False))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    Public Function GrabarDatosIAPorParte40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal PIANumeroDePedimento As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosIAXParte40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Secuencia", Secuencia)
        oComm.Parameters.AddWithValue("@NumeroDePedimento", oProcGenerales.ValidaNulosCampoA(PIANumeroDePedimento, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Writes one tax row. Base, tasa and importe pass through ValidaNulosCampoN with False, and
    ''' impuesto through ValidaNulosCampoA with True. TipoDeImpuesto, TipoFactor and ClaveImpuesto
    ''' are sent exactly as given, so a DBNull in those three reaches the provider unchanged. No
    ''' amount is computed here: Base 100, tasa 0.16 and importe 16 are forwarded as three
    ''' independent values.
    ''' </summary>
    Public Function GrabarDatosImpuestosRT40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal Base As Decimal, ByVal TipoDeImpuesto As String, ByVal impuesto As Object, ByVal TipoFactor As Object, ByVal tasa As Decimal, ByVal importe As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosImpuestosRT40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Secuencia", Secuencia)
        oComm.Parameters.AddWithValue("@Base", oProcGenerales.ValidaNulosCampoN(Base, False))
        oComm.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oComm.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        oComm.Parameters.AddWithValue("@TipoFactor", TipoFactor)
        oComm.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa, False))
        oComm.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, False))
        oComm.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        ' Porcentaje is declared Integer but passes through the numeric helper. AddWithValue
        ' infers the parameter type from what the helper returns, not from the declared Integer.
        oComm.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje, False))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Stores the Adenda for the comprobante found by the four operation keys. Adenda is Object and
    ''' goes through ValidaNulosCampoA with True. TSGrabarFactura40 sends sp_GrabarDatosAdenda40 the
    ''' same five values in the same order.
    ''' </summary>
    Public Function GrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosAdenda40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Stores the XML for one comprobante. XML is passed exactly as given, so the caller chooses
    ''' its type, DBNull.Value included, and AddWithValue infers the parameter type from it.
    ''' TSGrabarFactura40 sends sp_GrabarDatosXML40 the same five values.
    ''' </summary>
    Public Function GrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal XML As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_GrabarDatosXML40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@XML", XML)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Stores the PDF, XML and cancellation XML of an invoice and reports the outcome as a Boolean
    ''' taken from the procedure's first row. Resultado equal to "OK" returns True. Any other value
    ''' returns False and copies Codigo de error into MsgError. No row at all returns False and
    ''' leaves MsgError as the caller set it, so False with an unchanged MsgError means the
    ''' procedure answered with nothing.
    ''' </summary>
    Public Function GrabarPDFyXML40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal NombrePDF As String, ByVal FacturaPDF() As Byte, ByVal NombreXML As String, ByVal FacturaXML() As Byte, ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte, ByRef MsgError As String) As Boolean
        Dim Resultado As Boolean
        Dim oDR As OleDb.OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        ' Resultado starts False, so every path that skips the OK branch, an empty result
        ' included, reports failure.
        Resultado = False

        oDR = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_GrabarFacturaPDF_XML_XMLC")
        oComm.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' File names go through ValidaNulosCampoA with True, while the byte arrays bypass the
        ' helpers. A name and its content are handled independently, so one can be sent while the
        ' other is NULL.
        oComm.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        ' IIf turns a Nothing array into DBNull.Value so the column receives NULL. An empty array
        ' is not Nothing, so it is sent as zero-length binary. IIf evaluates both branches before
        ' choosing, and neither has side effects here.
        oComm.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF), DBNull.Value, FacturaPDF))
        oComm.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        oComm.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML), DBNull.Value, FacturaXML))
        oComm.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        oComm.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion), DBNull.Value, XMLCancelacion))
        AbrirConexion(oConn)

        oDR = oComm.ExecuteReader

        ' HasRows guards the Read, so only the first row is examined and any further rows the
        ' procedure returns are ignored.
        If oDR.HasRows Then
            oDR.Read()
            ' With Option Strict Off, the reader item, an Object, is compared with the string
            ' late-bound and no cast is needed. Only a value equal to "OK" counts as success, so a
            ' reply such as " OK" with a leading space takes the failure path.
            If oDR.Item("Resultado") = "OK" Then
                Resultado = True
            Else
                Resultado = False
                ' MsgError is ByRef, so this assignment is what the caller sees. The item is
                ' converted to String implicitly, which requires Codigo de error to hold
                ' text-convertible data whenever Resultado is not OK.
                MsgError = oDR.Item("Codigo de error")
            End If
        End If

        Return Resultado

    End Function

    Public Function GrabarPDFyXML40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal NombrePDF As String, ByVal FacturaPDF() As Byte, ByVal NombreXML As String, ByVal FacturaXML() As Byte, ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte, ByRef MsgError As String) As Boolean
        Dim Resultado As Boolean
        Dim oDR As OleDb.OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Resultado = False

        oDR = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_GrabarFacturaPDF_XML_XMLC_PPD")
        oComm.Parameters.AddWithValue("@Credito", Credito)
        oComm.Parameters.AddWithValue("@Abono", NumeroDeAbono)
        oComm.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        oComm.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF), DBNull.Value, FacturaPDF))
        oComm.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        oComm.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML), DBNull.Value, FacturaXML))
        oComm.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        oComm.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion), DBNull.Value, XMLCancelacion))
        AbrirConexion(oConn)

        oDR = oComm.ExecuteReader

        If oDR.HasRows Then
            oDR.Read()
            If oDR.Item("Resultado") = "OK" Then
                Resultado = True
            Else
                Resultado = False
                MsgError = oDR.Item("Codigo de error")
            End If
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Same flow as GrabarPDFyXML40, but the only keys sent are Serie and Folio, both Strings
    ''' passed without the helpers. Folio is a String here, whereas ConsultaDatosComprobante40FS
    ''' takes Folio as a Long, so a caller moving between the two has to convert.
    ''' </summary>
    Public Function GrabarPDFyXML40G(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Serie As String, ByVal Folio As String, ByVal NombrePDF As String, ByVal FacturaPDF() As Byte, ByVal NombreXML As String, ByVal FacturaXML() As Byte, ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte, ByRef MsgError As String) As Boolean
        Dim Resultado As Boolean
        Dim oDR As OleDb.OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Resultado = False

        oDR = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_GrabarFacturaPDF_XML_XMLC_G")
        oComm.Parameters.AddWithValue("@Serie", Serie)
        oComm.Parameters.AddWithValue("@Folio", Folio)
        oComm.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        oComm.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF), DBNull.Value, FacturaPDF))
        oComm.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        oComm.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML), DBNull.Value, FacturaXML))
        oComm.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        oComm.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion), DBNull.Value, XMLCancelacion))
        AbrirConexion(oConn)

        oDR = oComm.ExecuteReader

        If oDR.HasRows Then
            oDR.Read()
            If oDR.Item("Resultado") = "OK" Then
                Resultado = True
            Else
                Resultado = False
                MsgError = oDR.Item("Codigo de error")
            End If
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Same flow and reply handling as GrabarPDFyXML40, for the record identified by NotaDeCredito
    ''' alone. The byte arrays keep the FacturaPDF and FacturaXML names.
    ''' </summary>
    Public Function GrabarNDCPDFyXML40(ByVal BDD As String, ByVal SVR As String, ByVal NotaDeCredito As Integer, ByVal NombrePDF As String, ByVal FacturaPDF() As Byte,
                                       ByVal NombreXML As String, ByVal FacturaXML() As Byte, ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte, ByRef MsgError As String) As Boolean
        Dim Resultado As Boolean
        Dim oDR As OleDb.OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Resultado = False

        oDR = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_GrabarNDCPDF_XML_XMLC")
        oComm.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        oComm.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        oComm.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF), DBNull.Value, FacturaPDF))
        oComm.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        oComm.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML), DBNull.Value, FacturaXML))
        oComm.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        oComm.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion), DBNull.Value, XMLCancelacion))
        AbrirConexion(oConn)

        oDR = oComm.ExecuteReader

        If oDR.HasRows Then
            oDR.Read()
            If oDR.Item("Resultado") = "OK" Then
                Resultado = True
            Else
                Resultado = False
                MsgError = oDR.Item("Codigo de error")
            End If
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Writes a whole comprobante in one transaction on one connection. The eight steps run in this
    ''' order: comprobante, concept, customs, parte, parte customs, taxes, Adenda and XML. Either
    ''' every write is committed together, or the first exception rolls all of them back and is
    ''' rethrown to the caller. The declared DataSet is never filled, so on success the function
    ''' returns Nothing, and success is signalled by the absence of an exception.
    ''' </summary>
    Public Function TSGrabarFactura40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal TipoDeFactura As String,
                                              ByVal cSecuencia As Integer, ByVal cCantidad As Decimal, ByVal cUnidad As Object, ByVal cNoIdentificacion As Object, ByVal cDescripcion As Object, ByVal cValorUnitario As Decimal, ByVal cImporte As Decimal,
                                              ByVal cCuentaPredial As Object, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal IAValorUnitario As Decimal, ByVal IAImporte As Decimal,
                                              ByVal IACuentaPredial As Object, ByVal IAIR_Importe As Decimal, ByVal IAIT_Importe As Decimal, ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal,
                                              ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal, ByVal SecuenciaPIA As Integer, ByVal PIASecuenciaIA As Integer,
                                              ByVal PIANumero As Object, ByVal PIAFecha As Object, ByVal PIAAduana As Object, ByVal PIAValorUnitario As Decimal, ByVal PIAImporte As Decimal, ByVal PIACuentaPredial As Object, ByVal PIAIR_Importe As Decimal,
                                              ByVal PIAIT_Importe As Decimal, ByVal SecuenciaI As Integer, ByVal iSecuenciaRT As Integer, ByVal iTipoDeImpuesto As String, ByVal iImpuesto As Object, ByVal iTasa As Decimal, ByVal iImporte As Decimal,
                                              ByVal Adenda As Object, ByVal XML As Object) As DataSet

        Dim Tabla As DataSet
        ' sConn is never opened. It only lets PrepararConexion produce the connection string that
        ' the transactional connection copies.
        Dim sConn As OleDb.OleDbConnection

        Tabla = Nothing

        sConn = New OleDb.OleDbConnection

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(sConn)

        ' A second connection is built from sConn's connection string and owned by the Using
        ' block, so it is closed and disposed on leaving the block, after commit or while the
        ' rethrown exception propagates. Reading the string from a connection that was never
        ' opened keeps every part of it, including a password that a provider may strip after Open
        ' when Persist Security Info is false.
        Using sConnTS As New OleDb.OleDbConnection(sConn.ConnectionString)
            AbrirConexion(sConnTS)

            ' BeginTransaction runs before the Try, so if it fails there is no transaction to roll
            ' back. The exception then leaves directly, while the Using block still disposes the
            ' connection.
            Dim sTransTS As OleDbTransaction = sConnTS.BeginTransaction()

            Try

                Dim oComm As New OleDbCommand

                ' OleDb rejects a command run on a connection with a pending local transaction
                ' unless the command's Transaction is set to it. None of the eight Transaction
                ' assignments in this function can be dropped.
                PrepararComandoPA(sConnTS, oComm, "sp_GrabarDatosComprobante40")
                oComm.Parameters.AddWithValue("@Almacen", Almacen)
                oComm.Parameters.AddWithValue("@Caja", Caja)
                oComm.Parameters.AddWithValue("@Operacion", Operacion)
                oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oComm.Parameters.AddWithValue("@TipoDeFactura", TipoDeFactura)
                oComm.Transaction = sTransTS
                ' ExecuteNonQuery is used because nothing is read back here, so any rows the
                ' procedures select are discarded. Most single-call Grabar functions in this class
                ' instead hand their reader to the caller.
                oComm.ExecuteNonQuery()
                ' Disposing each command before the next one is created releases only the command
                ' object. The connection and the transaction stay open for the remaining steps.
                oComm.Dispose()

                ' Concepto   40
                oComm = New OleDbCommand

                ' This step calls sp_GrabarDatosConceptos40 (plural), a different procedure from
                ' the sp_GrabarDatosConcepto40 used by GrabarDatosConcepto40. Its sixth value is
                ' cSecuencia, and with positional binding the procedure sees it as its sixth
                ' parameter whatever name is attached.
                PrepararComandoPA(sConnTS, oComm, "sp_GrabarDatosConceptos40")
                oComm.Parameters.AddWithValue("@Almacen", Almacen)
                oComm.Parameters.AddWithValue("@Caja", Caja)
                oComm.Parameters.AddWithValue("@Operacion", Operacion)
                oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oComm.Parameters.AddWithValue("@TipoDeFactura", cSecuencia)
                oComm.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cCantidad, False))
                oComm.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(cUnidad, True))
                oComm.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(cNoIdentificacion, True))
                oComm.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(cDescripcion, True))
                oComm.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(cValorUnitario, False))
                oComm.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(cImporte, False))
                oComm.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cCuentaPredial, False))
                oComm.Transaction = sTransTS
                oComm.ExecuteNonQuery()
                oComm.Dispose()

                ' Informacion Aduanera   40
                oComm = New OleDbCommand

                ' Customs step: sends the four operation keys and SecuenciaIA, then IANumero,
                ' IAFecha and IAAduana, all three through ValidaNulosCampoA with True.
                PrepararComandoPA(sConnTS, oComm, "sp_GrabarDatosInformacionAduanera40")
                oComm.Parameters.AddWithValue("@Almacen", Almacen)
                oComm.Parameters.AddWithValue("@Caja", Caja)
                oComm.Parameters.AddWithValue("@Operacion", Operacion)
                oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oComm.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
                oComm.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
                oComm.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
                oComm.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
                oComm.Transaction = sTransTS
                oComm.ExecuteNonQuery()
                oComm.Dispose()

                ' Parte   40
                oComm = New OleDbCommand

                ' Parte step: sends Almacen, Caja, Operacion, Consecutivo and SecuenciaP, then the
                ' parte values in the order cantidad, unidad, identificacion, descripcion, valor
                ' unitario, importe. GrabarDatosParte40 uses a different order for the same
                ' procedure name.
                PrepararComandoPA(sConnTS, oComm, "sp_GrabarDatosParte40")
                oComm.Parameters.AddWithValue("@Almacen", Almacen)
                oComm.Parameters.AddWithValue("@Caja", Caja)
                oComm.Parameters.AddWithValue("@Operacion", Operacion)
                oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oComm.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
                oComm.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
                oComm.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
                oComm.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
                oComm.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
                oComm.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
                oComm.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte, False))
                oComm.Transaction = sTransTS
                oComm.ExecuteNonQuery()
                oComm.Dispose()

                ' Informacion Aduanera Parte   40
                oComm = New OleDbCommand

                ' SecuenciaPIA is sent as @SecuenciaP and PIASecuenciaIA as @SecuenciaIA. They are
                ' the fifth and sixth values, ahead of the three customs fields.
                PrepararComandoPA(sConnTS, oComm, "sp_GrabarDatosPInformacionAduanera40")
                oComm.Parameters.AddWithValue("@Almacen", Almacen)
                oComm.Parameters.AddWithValue("@Caja", Caja)
                oComm.Parameters.AddWithValue("@Operacion", Operacion)
                oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oComm.Parameters.AddWithValue("@SecuenciaP", SecuenciaPIA)
                oComm.Parameters.AddWithValue("@SecuenciaIA", PIASecuenciaIA)
                oComm.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(PIANumero, True))
                oComm.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(PIAFecha, True))
                oComm.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(PIAAduana, True))
                oComm.Transaction = sTransTS
                oComm.ExecuteNonQuery()
                oComm.Dispose()

                ' Impuestos    40
                oComm = New OleDbCommand

                ' Taxes step: importe goes to ValidaNulosCampoN with True, while tasa uses False.
                ' RegrabarDatosImpuestosRT40 uses the same flags and parameter list.
                ' GrabarDatosImpuestosRT40 calls this procedure name with IdFactura first and a
                ' longer list.
                PrepararComandoPA(sConnTS, oComm, "sp_GrabarDatosImpuestosRT40")
                oComm.Parameters.AddWithValue("@Almacen", Almacen)
                oComm.Parameters.AddWithValue("@Caja", Caja)
                oComm.Parameters.AddWithValue("@Operacion", Operacion)
                oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oComm.Parameters.AddWithValue("@Secuencia", SecuenciaI)
                oComm.Parameters.AddWithValue("@SecuenciaRT", iSecuenciaRT)
                oComm.Parameters.AddWithValue("@TipoDeImpuesto", iTipoDeImpuesto)
                oComm.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(iImpuesto, True))
                oComm.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(iTasa, False))
                oComm.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(iImporte, True))
                oComm.Transaction = sTransTS
                oComm.ExecuteNonQuery()
                oComm.Dispose()

                ' Adenda   40
                oComm = New OleDbCommand

                ' The Adenda and XML steps reuse the parameter lists of GrabarDatosAdenda40 and
                ' GrabarDatosXML40, so those procedures receive the same shape from both places.
                PrepararComandoPA(sConnTS, oComm, "sp_GrabarDatosAdenda40")
                oComm.Parameters.AddWithValue("@Almacen", Almacen)
                oComm.Parameters.AddWithValue("@Caja", Caja)
                oComm.Parameters.AddWithValue("@Operacion", Operacion)
                oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oComm.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
                oComm.Transaction = sTransTS
                oComm.ExecuteNonQuery()
                oComm.Dispose()

                ' XML   40
                oComm = New OleDbCommand

                PrepararComandoPA(sConnTS, oComm, "sp_GrabarDatosXML40")
                oComm.Parameters.AddWithValue("@Almacen", Almacen)
                oComm.Parameters.AddWithValue("@Caja", Caja)
                oComm.Parameters.AddWithValue("@Operacion", Operacion)
                oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                oComm.Parameters.AddWithValue("@XML", XML)
                oComm.Transaction = sTransTS
                oComm.ExecuteNonQuery()
                oComm.Dispose()
                ' Commit is the last statement in the Try, so all eight writes are committed at
                ' once. Example: if the parte step throws, the comprobante, concept and customs
                ' writes already executed are undone by the rollback in the Catch.
                sTransTS.Commit()

            Catch ex As Exception
                ' Rollback undoes every step executed so far. Throw without an argument rethrows
                ' the same exception with its original stack trace, so the caller sees the error
                ' that stopped the sequence.
                sTransTS.Rollback()
                Throw
            End Try
        End Using
        ' Reached only after a successful commit, and Tabla is still Nothing at this point.
        Return Tabla

    End Function

    ''' <summary>
    ''' Rewrites the header values of the comprobante identified by IdFactura. Most values are
    ''' Object, so DBNull from a data row can be passed. No relation among subtotal, descuento, the
    ''' tax totals and total is computed or checked: subtotal 100, descuento 0, trasladados 16 and
    ''' total 116 are forwarded as independent values.
    ''' </summary>
    Public Function RegrabarDatosComprobante40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal version As Object, ByVal serie As Object, ByVal folio As Object, ByVal fecha As Object, ByVal sello As Object, ByVal formaDePago As Object, ByVal noCertificado As Object, ByVal Certificado As Object, ByVal condicionesDePago As Object, ByVal subtotal As Decimal, ByVal descuento As Decimal, ByVal TipoCambio As Object, ByVal Moneda As Object, ByVal total As Decimal, ByVal ImporteEnLetra As Object, ByVal tipoDeComprobante As Object, ByVal Exportacion As Object, ByVal metodoDePago As Object, ByVal lugarExpedicion As Object, ByVal Confirmacion As Object, ByVal TotalDeImpuestosRetenidos As Decimal, ByVal TotalDeImpuestosTrasladados As Decimal) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosComprobante40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(version, True))
        oComm.Parameters.AddWithValue("@serie", oProcGenerales.ValidaNulosCampoA(serie, True))
        ' folio is Object but goes through ValidaNulosCampoN with False, the only non-amount value
        ' here to do so. Every other non-amount value uses ValidaNulosCampoA with True.
        oComm.Parameters.AddWithValue("@folio", oProcGenerales.ValidaNulosCampoN(folio, False))
        oComm.Parameters.AddWithValue("@fecha", oProcGenerales.ValidaNulosCampoA(fecha, True))
        oComm.Parameters.AddWithValue("@sello", oProcGenerales.ValidaNulosCampoA(sello, True))
        oComm.Parameters.AddWithValue("@formaDePago", oProcGenerales.ValidaNulosCampoA(formaDePago, True))
        oComm.Parameters.AddWithValue("@noCertificado", oProcGenerales.ValidaNulosCampoA(noCertificado, True))
        oComm.Parameters.AddWithValue("@Certificado", oProcGenerales.ValidaNulosCampoA(Certificado, True))
        oComm.Parameters.AddWithValue("@condicionesDePago", oProcGenerales.ValidaNulosCampoA(condicionesDePago, True))
        oComm.Parameters.AddWithValue("@subtotal", oProcGenerales.ValidaNulosCampoN(subtotal, False))
        oComm.Parameters.AddWithValue("@descuento", oProcGenerales.ValidaNulosCampoN(descuento, False))
        oComm.Parameters.AddWithValue("@TipoCambio", oProcGenerales.ValidaNulosCampoA(TipoCambio, True))
        oComm.Parameters.AddWithValue("@Moneda", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        oComm.Parameters.AddWithValue("@total", oProcGenerales.ValidaNulosCampoN(total, False))
        oComm.Parameters.AddWithValue("@ImporteEnLetra", oProcGenerales.ValidaNulosCampoA(ImporteEnLetra, True))
        oComm.Parameters.AddWithValue("@tipoDeComprobante", oProcGenerales.ValidaNulosCampoA(tipoDeComprobante, True))
        oComm.Parameters.AddWithValue("@Exportacion", oProcGenerales.ValidaNulosCampoA(Exportacion, True))
        oComm.Parameters.AddWithValue("@metodoDePago", oProcGenerales.ValidaNulosCampoA(metodoDePago, True))
        oComm.Parameters.AddWithValue("@lugarExpedicion", oProcGenerales.ValidaNulosCampoA(lugarExpedicion, True))
        oComm.Parameters.AddWithValue("@Confirmacion", oProcGenerales.ValidaNulosCampoA(Confirmacion, True))
        ' Argument and parameter names differ here: TotalDeImpuestosRetenidos goes as
        ' @TotalImpuestosRetenidos. Only the position counts to OleDb.
        oComm.Parameters.AddWithValue("@TotalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(TotalDeImpuestosRetenidos, False))
        oComm.Parameters.AddWithValue("@TotalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(TotalDeImpuestosTrasladados, False))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Rewrites the Emisor values for the comprobante keyed by IdFactura and Consecutivo. Numero is
    ''' an Integer yet goes through ValidaNulosCampoN with True, so the value sent is whatever that
    ''' helper returns for it.
    ''' </summary>
    Public Function RegrabarDatosEmisor40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Numero As Integer, ByVal rfc As Object, ByVal nombre As Object, ByVal RegimenFiscal As Object, ByVal FacAtrAdquiriente As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosEmisor40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Emisor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        oComm.Parameters.AddWithValue("@Emisor_rfc", oProcGenerales.ValidaNulosCampoA(rfc, True))
        oComm.Parameters.AddWithValue("@Emisor_nombre", oProcGenerales.ValidaNulosCampoA(nombre, True))
        ' RegimenFiscal and FacAtrAdquiriente are converted with CStr before the helper sees them.
        ' DBNull.Value makes CStr throw InvalidCastException, so callers must not pass DBNull for
        ' these two, unlike the other Object values in this function.
        oComm.Parameters.AddWithValue("@Emisor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(CStr(RegimenFiscal), True))
        oComm.Parameters.AddWithValue("@Emisor_FacAtrAdquiriente", oProcGenerales.ValidaNulosCampoA(CStr(FacAtrAdquiriente), True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    Public Function RegrabarDatosReceptor40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Numero As Integer, ByVal rfc As Object, ByVal nombre As Object, ByVal DomicilioFiscal As Object, ByVal ResidenciaFiscal As Object, ByVal NumRegIdTrib As Object, ByVal RegimenFiscal As Object, ByVal UsoCFDI As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosReceptor40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Receptor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        oComm.Parameters.AddWithValue("@Receptor_rfc", oProcGenerales.ValidaNulosCampoA(rfc, True))
        oComm.Parameters.AddWithValue("@Receptor_nombre", oProcGenerales.ValidaNulosCampoA(nombre, True))
        oComm.Parameters.AddWithValue("@Receptor_codigoPostal", oProcGenerales.ValidaNulosCampoA(DomicilioFiscal, True))
        oComm.Parameters.AddWithValue("@Receptor_pais", oProcGenerales.ValidaNulosCampoA(ResidenciaFiscal, True))
        oComm.Parameters.AddWithValue("@Receptor_NumRegIdTrib", oProcGenerales.ValidaNulosCampoA(NumRegIdTrib, True))
        oComm.Parameters.AddWithValue("@Receptor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(RegimenFiscal, True))
        oComm.Parameters.AddWithValue("@Receptor_UsoCFDI", oProcGenerales.ValidaNulosCampoA(UsoCFDI, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Rewrites only the two tax totals for the comprobante found by the four operation keys.
    ''' Example: retenidos 0 and trasladados 16 are sent as Decimals after ValidaNulosCampoN with
    ''' False. Nothing here adds up tax rows to produce them.
    ''' </summary>
    Public Function RegrabarDatosTotalImpuestos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal totalImpuestosRetenidos As Decimal, ByVal totalImpuestosTrasladados As Decimal) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosTotalImpuestos40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@totalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(totalImpuestosRetenidos, False))
        oComm.Parameters.AddWithValue("@totalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(totalImpuestosTrasladados, False))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Counterpart of GrabarDatosComplementoTFD40 that locates the comprobante by IdFactura and
    ''' Consecutivo instead of the four operation keys. CodigoQR is Object here and bypasses the
    ''' helpers, so a Nothing or DBNull passed in reaches AddWithValue unchanged, and the
    ''' parameter's type follows whatever object is given.
    ''' </summary>
    Public Function RegrabarDatosComplementoTFD40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, ByVal Version As String, ByVal UUID As String, ByVal FechaTimbrado As String, ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object, ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object, ByVal CodigoQR As Object, ByVal CadenaOriginal As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        ' Datos Generales CFDI 4.0
        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosComplementoTFD40")
        oComm.Parameters.AddWithValue("@IdFactura", IdVentaE)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, False))
        oComm.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, False))
        oComm.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado, False))
        oComm.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif, False))
        oComm.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda, False))
        oComm.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD, False))
        oComm.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT, False))
        oComm.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT, False))
        oComm.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        oComm.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal, False))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Rewrites concept values for the comprobante found by the four operation keys. Unlike the
    ''' customs, parte and tax Regrabar functions, it sends no sequence number. IR_Importe and
    ''' IT_Importe follow cuentaPredial as the last two values, both through ValidaNulosCampoN with
    ''' False.
    ''' </summary>
    Public Function RegrabarDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal cantidad As Decimal, ByVal unidad As Object, ByVal noIdentificacion As Object, ByVal descripcion As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosConceptos40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cantidad, False))
        oComm.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(unidad, True))
        oComm.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(noIdentificacion, True))
        oComm.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(descripcion, True))
        oComm.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(valorUnitario, False))
        oComm.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        ' cuentaPredial uses flag True here, while the concept step of TSGrabarFactura40 passes
        ' cCuentaPredial with False.
        oComm.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cuentaPredial, True))
        oComm.Parameters.AddWithValue("@IR_importe", oProcGenerales.ValidaNulosCampoN(IR_Importe, False))
        oComm.Parameters.AddWithValue("@IT_importe", oProcGenerales.ValidaNulosCampoN(IT_Importe, False))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Rewrites one customs entry addressed by the four operation keys and SecuenciaIA. IANumero,
    ''' IAFecha and IAAduana go through ValidaNulosCampoA with True, in the same order as the
    ''' customs step of TSGrabarFactura40.
    ''' </summary>
    Public Function RegrabarDatosInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosInformacionAduanera40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        oComm.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        oComm.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        oComm.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))

        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Rewrites one parte addressed by the four operation keys and SecuenciaP. It uses the same
    ''' value order as the parte step of TSGrabarFactura40: cantidad, unidad, identificacion,
    ''' descripcion, valor unitario, importe.
    ''' </summary>
    Public Function RegrabarDatosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosParte40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        oComm.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
        oComm.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        oComm.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        oComm.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        oComm.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
        oComm.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte, False))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Rewrites one customs entry addressed by six keys. Example: Consecutivo 2, SecuenciaP 1 and
    ''' SecuenciaIA 3 are sent as the fourth, fifth and sixth values, before IANumero, IAFecha and
    ''' IAAduana.
    ''' </summary>
    Public Function RegrabarDatosPInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDbDataReader

        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosPInformacionAduanera40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        oComm.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        oComm.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        oComm.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        oComm.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function

    ''' <summary>
    ''' Rewrites one tax row addressed by the four operation keys, Secuencia and SecuenciaRT.
    ''' TipoDeImpuesto is sent as given, impuesto goes through ValidaNulosCampoA with True, tasa
    ''' through ValidaNulosCampoN with False, and importe with True.
    ''' </summary>
    Public Function RegrabarDatosImpuestosRT40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal SecuenciaRT As Integer, ByVal TipoDeImpuesto As String, ByVal impuesto As Object, ByVal tasa As Decimal, ByVal importe As Decimal) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosImpuestosRT40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Secuencia", Secuencia)
        oComm.Parameters.AddWithValue("@SecuenciaRT", SecuenciaRT)
        oComm.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oComm.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        oComm.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa, False))
        oComm.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Rewrites the Adenda for one comprobante. The parameter list is identical to
    ''' GrabarDatosAdenda40, and only the procedure name differs.
    ''' </summary>
    Public Function RegrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosAdenda40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function


    ''' <summary>
    ''' Rewrites the XML for one comprobante, passing XML unchanged as GrabarDatosXML40 does. Like
    ''' every Regrabar function, it returns the procedure's reader for the caller to read and close.
    ''' </summary>
    Public Function RegrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal XML As Object) As OleDbDataReader
        Dim Tabla As OleDbDataReader
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDb.OleDbConnection

        Tabla = Nothing
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_RegrabarDatosXML40")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Caja", Caja)
        oComm.Parameters.AddWithValue("@Operacion", Operacion)
        oComm.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        oComm.Parameters.AddWithValue("@XML", XML)
        AbrirConexion(oConn)

        ' Ejecuta el SP y lo guarda en Tabla
        Tabla = oComm.ExecuteReader

        Return Tabla

    End Function
End Class
End Namespace
