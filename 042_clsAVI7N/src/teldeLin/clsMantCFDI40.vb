Namespace teldeLin
''' <summary>
''' Wraps each invoice stored procedure in one method that follows the same steps. It sets gSVR and
''' gBDD from the BDD and SVR arguments, gets a connection from PrepararConexion and a command from
''' PrepararComandoPA, then binds parameters in the procedure's order. Only after that does it open
''' the connection with AbrirConexion and execute. Read methods and most write methods return the
''' live OleDbDataReader. The four PDF/XML writers read one Resultado row and return a Boolean, and
''' TSGrabarFactura40 chains several writes on one connection.
''' </summary>
Public Class clsMantCFDI40

    ''' <summary>
    ''' One helper instance serves every write method in this object. ValidaNulosCampoA is applied
    ''' to text-like arguments and ValidaNulosCampoN to numeric ones, and each call's Boolean flag
    ''' is chosen per field. Keep the flag a field already uses when adding or moving a parameter.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
#Region "Function"

    ''' <summary>
    ''' Reads invoice header data for one operation through sp_DatosComprobante40. Almacen, Caja,
    ''' Operacion and Consecutivo together are the key that most read and rewrite methods here take.
    ''' The reader comes back positioned before its first row, so the caller must call Read before
    ''' taking any column value.
    ''' </summary>
    Function ConsultaDatosComprobante40ACOC(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        ' Both variables are dropped right after creation. cmmAux.Parameters is used a few lines
        ' further on, so PrepararComandoPA must supply the command through its argument, and
        ' PrepararConexion likewise supplies the connection.
        cnnAux = Nothing
        cmmAux = Nothing
        ' gSVR and gBDD are not locals. The values stay set after the method returns, and they
        ' must be assigned before PrepararConexion runs, an order every method here keeps.
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        ' OleDbCommand binds stored-procedure parameters by position, not by the names given to
        ' AddWithValue. The Add calls below must therefore stay in the order the procedure
        ' declares its parameters.
        PrepararComandoPA(cnnAux, cmmAux, "sp_DatosComprobante40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        ' Operacion is a Long, so AddWithValue infers a 64-bit integer parameter. Narrowing it to
        ' Integer would change the bound type and overflow for operation numbers above
        ' 2,147,483,647.
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' The connection is opened only after the command is fully built, because ExecuteReader
        ' throws InvalidOperationException on a closed connection.
        AbrirConexion(cnnAux)
        ' The reader is handed back still attached to the open connection. Closing the reader also
        ' closes that connection, and rows can be read only while it stays open.
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Looks up the header by folio and series instead of the four-part operation key. Serie has no
    ''' declared type, so any value, including Nothing, is passed to AddWithValue as given. Folio is
    ''' bound as a 64-bit integer.
    ''' </summary>
    Function ConsultaDatosComprobante40FS(ByVal BDD As String, ByVal SVR As String, ByVal Folio As Long, ByVal Serie As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_DatosComprobante40FS")
        cmmAux.Parameters.AddWithValue("@Folio", Folio)
        cmmAux.Parameters.AddWithValue("@Serie", Serie)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns the concept rows for one operation, keyed by Almacen, Caja and Operacion without
    ''' Consecutivo. The result can span every consecutive of that operation.
    ''' </summary>
    Function ConsultaDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosConceptos40ACO")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Narrows the concept lookup with Consecutivo, bound fourth after the three operation keys,
    ''' and calls its own procedure rather than the plural one above.
    ''' </summary>
    Function ConsultaDatosConcepto40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosConcepto40ACO")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Reads customs information for an operation using only the three operation keys. The result
    ''' therefore is not limited to a single consecutive.
    ''' </summary>
    Function ConsultaDatosInformacionAduanera40XACO(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosInformacionAduanera40XACO")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Reads customs information with Consecutivo added as the fourth key, through
    ''' sp_ConsultaDatosInformacionAduanera40XACOS.
    ''' </summary>
    Function ConsultaDatosInformacionAduanera40XACOS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosInformacionAduanera40XACOS")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Sends the same four keys plus SecuenciaIA, bound last, to
    ''' sp_ConsultaDatosInformacionAduanera40XACOSS.
    ''' </summary>
    Function ConsultaDatosInformacionAduanera40XACOSS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosInformacionAduanera40XACOSS")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Reads the part rows hanging from one concept, keyed by the operation and Consecutivo.
    ''' ConsultaDatosConceptoParte40 adds SecuenciaP to reach a single part.
    ''' </summary>
    Function ConsultaDatosConceptosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosConceptosParte40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Single-part lookup whose fifth parameter, SecuenciaP, selects the part within the concept
    ''' identified by the first four keys.
    ''' </summary>
    Function ConsultaDatosConceptoParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosConceptoParte40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Reads customs information attached to one part. Parts are addressed by the operation key,
    ''' Consecutivo and SecuenciaP, in that positional order.
    ''' </summary>
    Function ConsultaDatosInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosInformacionAduaneraP40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Deepest customs lookup, with six keys: the operation key, Consecutivo, the part's SecuenciaP
    ''' and the customs entry's SecuenciaIA, bound in that order.
    ''' </summary>
    Function ConsultaDatoInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatoInformacionAduaneraP40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        cmmAux.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Reads transferred and withheld tax rows for one consecutive of an operation.
    ''' ConsultaDatoImpuestosTR40 adds Secuencia to select one of them.
    ''' </summary>
    Function ConsultaDatosImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosImpuestosTR40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Function ConsultaDatoImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Secuencia As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatoImpuestosTR40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@Secuencia", Secuencia)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Returns every complement row of an operation, keyed by the three operation values only.
    ''' </summary>
    Function ConsultaDatosComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosComplemento40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Returns the complement data of one consecutive, with Consecutivo bound as the fourth
    ''' parameter.
    ''' </summary>
    Function ConsultaDatoComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatoComplemento40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Lists the addenda stored for an operation. The singular variant below adds Consecutivo.
    ''' </summary>
    Function ConsultaDatosAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatosAdendas40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Reads the addenda of a single consecutive.
    ''' </summary>
    Function ConsultaDatoAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatoAdendas40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Reads the stored XML for one consecutive of an operation. GrabarDatosXML40 and
    ''' RegrabarDatosXML40 write the same four-part key.
    ''' </summary>
    Function ConsultaDatoXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_ConsultaDatoXML40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Creates the invoice header from a sale. It is keyed by IdVenta, unlike the later writers,
    ''' which use IdFacturaE or the operation key. The returned reader carries whatever result set
    ''' sp_GrabarDatosComprobante40 produces, so the caller reads any generated values from it.
    ''' </summary>
    Function GrabarDatosComprobante40(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal TipoDeFactura As String) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosComprobante40")
        cmmAux.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmmAux.Parameters.AddWithValue("@TipoDeFactura", TipoDeFactura)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Saves one concept line under IdFacturaE and Secuencia. Untyped arguments such as
    ''' ClaveProdServ and Descripcion accept any value and go through ValidaNulosCampoA. The Decimal
    ''' amounts go through ValidaNulosCampoN.
    ''' </summary>
    Function GrabarDatosConcepto40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Secuencia As Integer, ByVal ClaveProdServ As Object, ByVal NoIdentificacion As Object, ByVal Cantidad As Decimal, ByVal ClaveUnidad As Object, ByVal Unidad As Object, ByVal Descripcion As Object, ByVal ValorUnitario As Decimal, ByVal Importe As Decimal, ByVal Descuento As Decimal, ByVal ObjetoImp As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosConcepto40")
        cmmAux.Parameters.AddWithValue("@IdFactura", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' ClaveProdServ and ObjetoImp use the False flag while the other text fields of the
        ' concept use True. That per-field difference must be kept when the list is edited.
        cmmAux.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(ClaveProdServ, False))
        cmmAux.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(NoIdentificacion, True))
        ' Cantidad, ValorUnitario, Importe and Descuento are typed Decimal, so they never arrive
        ' as Nothing. The helper always receives a number, with zero when the caller passed zero.
        cmmAux.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(Cantidad, False))
        cmmAux.Parameters.AddWithValue("@ClaveUnidad", oProcGenerales.ValidaNulosCampoA(ClaveUnidad, True))
        cmmAux.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(Unidad, True))
        cmmAux.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        cmmAux.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(ValorUnitario, False))
        cmmAux.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        cmmAux.Parameters.AddWithValue("@Descuento", oProcGenerales.ValidaNulosCampoN(Descuento, False))
        cmmAux.Parameters.AddWithValue("@ObjetoImp", oProcGenerales.ValidaNulosCampoA(ObjetoImp, False))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Writes the global-invoice data for one invoice. Periodicidad goes through ValidaNulosCampoA
    ''' with False, while Meses and Año use True, and all three are declared as strings.
    ''' </summary>
    Function GrabarInformacionGlobal40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Periodicidad As String, ByVal Meses As String, ByVal Año As String) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarInformacionGlobal40")
        cmmAux.Parameters.AddWithValue("@IdFactura", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@Periodicidad", oProcGenerales.ValidaNulosCampoA(Periodicidad, False))
        cmmAux.Parameters.AddWithValue("@Meses", oProcGenerales.ValidaNulosCampoA(Meses, True))
        cmmAux.Parameters.AddWithValue("@Año", oProcGenerales.ValidaNulosCampoA(Año, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' No return type is declared, so the function returns Object. The value returned is the
    ''' OleDbDataReader produced below, and callers must cast it to use it as a reader.
    ''' </summary>
    Function GrabarUUIDRelacionados40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal TipoDeRelacion As String, ByVal UUID As String)
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarUUIDRelacionados40")
        ' Relates one UUID to the invoice under a relation type. Calling it once per UUID stores
        ' several related documents for the same IdFacturaE.
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@TipoDeRelacion", oProcGenerales.ValidaNulosCampoA(TipoDeRelacion, False))
        cmmAux.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Stores the stamp (TFD) data keyed by the four-part operation key. Every text field uses the
    ''' False flag of ValidaNulosCampoA. The procedure therefore receives each text field through
    ''' the same conversion.
    ''' </summary>
    Function GrabarDatosComplementoTFD40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Version As String, ByVal UUID As String, ByVal FechaTimbrado As String, ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object, ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object, ByVal CodigoQR As Byte, ByVal CadenaOriginal As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosComplementoTFD40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, False))
        cmmAux.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, False))
        cmmAux.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado, False))
        cmmAux.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif, False))
        cmmAux.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda, False))
        cmmAux.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD, False))
        cmmAux.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT, False))
        cmmAux.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT, False))
        ' CodigoQR is declared as a single Byte and is bound directly, without the helper. A value
        ' outside 0 to 255 fails at the call site when it is converted to Byte.
        cmmAux.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        ' CadenaOriginal has no declared type and goes through ValidaNulosCampoA like the seals.
        cmmAux.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal, False))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Saves third-party billing data for one concept, matched by IdFacturaE and Secuencia. All
    ''' four text values go through ValidaNulosCampoA with True.
    ''' </summary>
    Function GrabarDatosACuentaTerceros40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Secuencia As Integer, ByVal RfcACuentaTerceros As Object, ByVal NombreACuentaTerceros As Object, ByVal RegimenFiscalACuentaTerceros As Object, ByVal DomicilioFiscalACuentaTerceros As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosACTXConcepto40")
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmmAux.Parameters.AddWithValue("@RfcACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RfcACuentaTerceros, True))
        cmmAux.Parameters.AddWithValue("@NombreACuentaTerceros", oProcGenerales.ValidaNulosCampoA(NombreACuentaTerceros, True))
        cmmAux.Parameters.AddWithValue("@RegimenFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RegimenFiscalACuentaTerceros, True))
        cmmAux.Parameters.AddWithValue("@DomicilioFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(DomicilioFiscalACuentaTerceros, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Adds one customs document number to a concept identified by IdFacturaE and Secuencia.
    ''' Several numbers on the same concept take repeated calls.
    ''' </summary>
    Function GrabarDatosInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Secuencia As Integer, ByVal IANumeroDePedimento As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosIAXConcepto40")
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmmAux.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumeroDePedimento, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Stores one property account number for a concept, keyed the same way as the customs and
    ''' third-party writers.
    ''' </summary>
    Function GrabarDatosCuentaPredial40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Secuencia As Integer, ByVal CuentaPredial As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosCPXConcepto40")
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmmAux.Parameters.AddWithValue("@CuentaPredial", oProcGenerales.ValidaNulosCampoA(CuentaPredial, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Saves a part of a concept under IdFacturaE and Secuencia. ClaveProdServ again uses the False
    ''' flag and the remaining text fields use True. Note the binding order differs from the
    ''' argument order: ClaveProdServ, NoIdentificacion, Cantidad, Unidad, Descripcion,
    ''' ValorUnitario, Importe.
    ''' </summary>
    Function GrabarDatosParte40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Secuencia As Integer, ByVal PCantidad As Decimal, ByVal PClaveProdServ As Object, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosParte40")
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmmAux.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(PClaveProdServ, False))
        cmmAux.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        cmmAux.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
        cmmAux.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        cmmAux.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        cmmAux.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
        cmmAux.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(PImporte, False))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Adds a customs document number to a part, using the same two-value key as
    ''' GrabarDatosParte40.
    ''' </summary>
    Function GrabarDatosIAPorParte40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Secuencia As Integer, ByVal PIANumeroDePedimento As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosIAXParte40")
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmmAux.Parameters.AddWithValue("@NumeroDePedimento", oProcGenerales.ValidaNulosCampoA(PIANumeroDePedimento, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Writes one tax line linking the invoice (IdFacturaE) to a detail row (IdFacturaD).
    ''' TipoDeImpuesto, TipoFactor and ClaveImpuesto are bound exactly as given, without the null
    ''' helper. Base, tasa, importe and Porcentaje all pass through ValidaNulosCampoN with False.
    ''' </summary>
    Function GrabarDatosImpuestosRT40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdFacturaD As Integer, ByVal Base As Decimal, ByVal TipoDeImpuesto As String, ByVal impuesto As Object, ByVal TipoFactor As Object, ByVal tasa As Decimal, ByVal importe As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosImpuestosRT40")
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@IdFacturaD", IdFacturaD)
        cmmAux.Parameters.AddWithValue("@Base", oProcGenerales.ValidaNulosCampoN(Base, False))
        cmmAux.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmmAux.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        cmmAux.Parameters.AddWithValue("@TipoFactor", TipoFactor)
        cmmAux.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa, False))
        cmmAux.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, False))
        cmmAux.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        ' Porcentaje is an Integer, so a fractional percentage is rounded when the argument is
        ' converted at the call site, before it reaches here. For example, 16.5 passed from a
        ' Decimal becomes 16, since VB rounds halves to even.
        cmmAux.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje, False))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Writes the addenda text for one consecutive of an operation. Adenda has no declared type and
    ''' goes through ValidaNulosCampoA with True.
    ''' </summary>
    Function GrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosAdenda40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Stores the XML for one consecutive of an operation.
    ''' </summary>
    Function GrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal XML As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarDatosXML40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' XML is untyped and bound as it is. AddWithValue infers the OLE DB type from the runtime
        ' value, so a String and a Byte() argument produce different parameter types.
        cmmAux.Parameters.AddWithValue("@XML", XML)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Stores the invoice PDF and XML plus the C-prefixed PDF and XML in one call and reports
    ''' success as a Boolean. Unlike the AddWithValue methods, parameters are declared with explicit
    ''' OleDbType so the byte arrays bind as VarBinary even when the value is DBNull.
    ''' </summary>
    Function GrabarPDFyXML40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal NombrePDF As String, ByVal FacturaPDF() As Byte, ByVal NombreXML As String, ByVal FacturaXML() As Byte, ByVal NombreCPDF As String, ByVal FacturaCPDF() As Byte, ByVal NombreCXML As String, ByVal FacturaCXML() As Byte, ByRef MsgError As String) As Boolean
        ' The result starts as True, so a procedure that returns no row is treated as success and
        ' MsgError is left untouched.
        Dim blnResultado As Boolean = True
        Dim rdrAux As OleDb.OleDbDataReader = Nothing
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarFacturaPDF_XML_CPDF_CXML")
        cmmAux.Parameters.Add("@IdFacturaE", OleDb.OleDbType.Integer).Value = IdFacturaE
        cmmAux.Parameters.Add("@IdAbonoE", OleDb.OleDbType.Integer).Value = IdAbonoE
        ' The names are bound as fixed-length Char of 255. A longer name is cut to 255 characters
        ' by the declared size, and shorter ones are padded by the fixed-length type.
        cmmAux.Parameters.Add("@NombrePDF", OleDb.OleDbType.Char, 255).Value = NombrePDF
        ' A missing file is sent as DBNull.Value rather than Nothing, because an unset parameter
        ' value is not sent as SQL NULL.
        cmmAux.Parameters.Add("@FacturaPDF", OleDb.OleDbType.VarBinary).Value = If(FacturaPDF IsNot Nothing, FacturaPDF, DBNull.Value)
        cmmAux.Parameters.Add("@NombreXML", OleDb.OleDbType.Char, 255).Value = NombreXML
        cmmAux.Parameters.Add("@FacturaXML", OleDb.OleDbType.VarBinary).Value = If(FacturaXML IsNot Nothing, FacturaXML, DBNull.Value)
        cmmAux.Parameters.Add("@NombreCPDF", OleDb.OleDbType.Char, 255).Value = NombreCPDF
        cmmAux.Parameters.Add("@FacturaCPDF", OleDb.OleDbType.VarBinary).Value = If(FacturaCPDF IsNot Nothing, FacturaCPDF, DBNull.Value)
        cmmAux.Parameters.Add("@NombreCXML", OleDb.OleDbType.Char, 255).Value = NombreCXML
        cmmAux.Parameters.Add("@FacturaCXML", OleDb.OleDbType.VarBinary).Value = If(FacturaCXML IsNot Nothing, FacturaCXML, DBNull.Value)
        AbrirConexion(cnnAux)
        rdrAux = cmmAux.ExecuteReader
        ' Only the first row is inspected. Any further rows in the result are ignored.
        If (rdrAux.HasRows = True) Then
            rdrAux.Read()
            ' Resultado is compared as text, so only the exact value OK counts as success. For
            ' example, a row with Resultado "ERR" sets the result to False and copies its "Codigo
            ' de error" column into MsgError.
            If rdrAux.Item("Resultado") = "OK" Then
                blnResultado = True
            Else
                blnResultado = False
                ' MsgError is ByRef, so the caller's variable receives the error code only on this
                ' branch. On success it keeps whatever value the caller passed in.
                MsgError = rdrAux.Item("Codigo de error")
            End If
        End If
        ' The reader opened above is not returned, so the caller only learns the Boolean and, on
        ' failure, the error code.
        rdrAux.Close()
        cnnAux.Close()
        Return blnResultado
    End Function

    ''' <summary>
    ''' Stores PDF, XML and cancellation XML for a credit payment identified by Credito and
    ''' NumeroDeAbono. The nulls handled by IIf are passed as DBNull.Value through AddWithValue. The
    ''' result starts False here, so an empty result counts as failure, the opposite of
    ''' GrabarPDFyXML40.
    ''' </summary>
    Function GrabarPDFyXML40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal NombrePDF As String, ByVal FacturaPDF() As Byte, ByVal NombreXML As String, ByVal FacturaXML() As Byte, ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte, ByRef MsgError As String) As Boolean
        Dim blnResultado As Boolean = False
        Dim rdrAux As OleDb.OleDbDataReader = Nothing
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarFacturaPDF_XML_XMLC_PPD")
        ' NumeroDeAbono is bound under @Abono. Positional binding is what links it to the
        ' procedure, not the name.
        cmmAux.Parameters.AddWithValue("@Credito", Credito)
        cmmAux.Parameters.AddWithValue("@Abono", NumeroDeAbono)
        cmmAux.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        ' IIf evaluates both branches, which is harmless here because neither branch has side
        ' effects. A Nothing array becomes DBNull.Value, and any other array is passed unchanged.
        cmmAux.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF) = True, System.DBNull.Value, FacturaPDF))
        cmmAux.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        cmmAux.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML) = True, DBNull.Value, FacturaXML))
        cmmAux.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        cmmAux.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion) = True, DBNull.Value, XMLCancelacion))
        AbrirConexion(cnnAux)
        rdrAux = cmmAux.ExecuteReader
        If (rdrAux.HasRows = True) Then
            rdrAux.Read()
            If rdrAux.Item("Resultado") = "OK" Then
                blnResultado = True
            Else
                blnResultado = False
                MsgError = rdrAux.Item("Codigo de error")
            End If
        End If
        rdrAux.Close()
        cnnAux.Close()
        Return blnResultado
    End Function

    ''' <summary>
    ''' Same storage flow as the PPD variant, but the invoice is located by Serie and Folio, both
    ''' bound as strings. The Almacen argument is not bound to the command.
    ''' </summary>
    Function GrabarPDFyXML40G(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Serie As String, ByVal Folio As String, ByVal NombrePDF As String, ByVal FacturaPDF() As Byte, ByVal NombreXML As String, ByVal FacturaXML() As Byte, ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte, ByRef MsgError As String) As Boolean
        Dim blnResultado As Boolean = False
        Dim rdrAux As OleDb.OleDbDataReader = Nothing
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarFacturaPDF_XML_XMLC_G")
        cmmAux.Parameters.AddWithValue("@Serie", Serie)
        cmmAux.Parameters.AddWithValue("@Folio", Folio)
        cmmAux.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        cmmAux.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF) = True, System.DBNull.Value, FacturaPDF))
        cmmAux.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        cmmAux.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML) = True, DBNull.Value, FacturaXML))
        cmmAux.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        cmmAux.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion) = True, DBNull.Value, XMLCancelacion))
        AbrirConexion(cnnAux)
        rdrAux = cmmAux.ExecuteReader
        If (rdrAux.HasRows = True) Then
            rdrAux.Read()
            If rdrAux.Item("Resultado") = "OK" Then
                blnResultado = True
            Else
                blnResultado = False
                MsgError = rdrAux.Item("Codigo de error")
            End If
        End If
        rdrAux.Close()
        cnnAux.Close()
        Return blnResultado
    End Function

    ''' <summary>
    ''' Stores the PDF, XML and cancellation XML of a credit note keyed by NotaDeCredito. It returns
    ''' False when the procedure returns no rows, and MsgError is filled only when Resultado is not
    ''' OK.
    ''' </summary>
    Function GrabarNDCPDFyXML40(ByVal BDD As String, ByVal SVR As String, ByVal NotaDeCredito As Integer, ByVal NombrePDF As String, ByVal FacturaPDF() As Byte, ByVal NombreXML As String, ByVal FacturaXML() As Byte, ByVal NombreXMLC As String, ByVal XMLCancelacion() As Byte, ByRef MsgError As String) As Boolean
        Dim blnResultado As Boolean = False
        Dim rdrAux As OleDb.OleDbDataReader = Nothing
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_GrabarNDCPDF_XML_XMLC")
        cmmAux.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        cmmAux.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        cmmAux.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF) = True, System.DBNull.Value, FacturaPDF))
        cmmAux.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        cmmAux.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML) = True, DBNull.Value, FacturaXML))
        cmmAux.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, True))
        cmmAux.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion) = True, DBNull.Value, XMLCancelacion))
        AbrirConexion(cnnAux)
        rdrAux = cmmAux.ExecuteReader
        If (rdrAux.HasRows = True) Then
            rdrAux.Read()
            If rdrAux.Item("Resultado") = "OK" Then
                blnResultado = True
            Else
                blnResultado = False
                MsgError = rdrAux.Item("Codigo de error")
            End If
        End If
        rdrAux.Close()
        cnnAux.Close()
        Return blnResultado
    End Function

    ''' <summary>
    ''' Saves header, concept, customs, part, part customs, tax, addenda and XML data through eight
    ''' procedures, all keyed by the same Almacen, Caja, Operacion and Consecutivo. Each step builds
    ''' a fresh command on the single cnnPrincipal connection and disposes it before the next.
    ''' </summary>
    Function TSGrabarFactura40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal TipoDeFactura As String, ByVal cSecuencia As Integer, ByVal cCantidad As Decimal, ByVal cUnidad As Object, ByVal cNoIdentificacion As Object, ByVal cDescripcion As Object, ByVal cValorUnitario As Decimal, ByVal cImporte As Decimal, ByVal cCuentaPredial As Object, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal IAValorUnitario As Decimal, ByVal IAImporte As Decimal, ByVal IACuentaPredial As Object, ByVal IAIR_Importe As Decimal, ByVal IAIT_Importe As Decimal, ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal, ByVal SecuenciaPIA As Integer, ByVal PIASecuenciaIA As Integer, ByVal PIANumero As Object, ByVal PIAFecha As Object, ByVal PIAAduana As Object, ByVal PIAValorUnitario As Decimal, ByVal PIAImporte As Decimal, ByVal PIACuentaPredial As Object, ByVal PIAIR_Importe As Decimal, ByVal PIAIT_Importe As Decimal, ByVal SecuenciaI As Integer, ByVal iSecuenciaRT As Integer, ByVal iTipoDeImpuesto As String, ByVal iImpuesto As Object, ByVal iTasa As Decimal, ByVal iImporte As Decimal, ByVal Adenda As Object, ByVal XML As Object) As DataSet
        Dim dtsRetorno As DataSet = Nothing
        Dim cnnAux As New OleDb.OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        ' cnnAux is used only to obtain the connection string. All commands run on cnnPrincipal,
        ' which End Using disposes and therefore closes.
        Using cnnPrincipal As New OleDb.OleDbConnection(cnnAux.ConnectionString)
            AbrirConexion(cnnPrincipal)
            Dim trnAux As OleDb.OleDbTransaction = cnnPrincipal.BeginTransaction()
            Try
                Dim cmmAux As New OleDb.OleDbCommand
                ' The header procedure runs first, before any of the dependent rows that share its
                ' four-part key.
                PrepararComandoPA(cnnPrincipal, cmmAux, "sp_GrabarDatosComprobante40")
                cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
                cmmAux.Parameters.AddWithValue("@Caja", Caja)
                cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
                cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmmAux.Parameters.AddWithValue("@TipoDeFactura", TipoDeFactura)
                cmmAux.Transaction = trnAux
                cmmAux.ExecuteNonQuery()
                cmmAux.Dispose()

                cmmAux = New OleDb.OleDbCommand
                PrepararComandoPA(cnnPrincipal, cmmAux, "sp_GrabarDatosConceptos40")
                cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
                cmmAux.Parameters.AddWithValue("@Caja", Caja)
                cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
                cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmmAux.Parameters.AddWithValue("@TipoDeFactura", cSecuencia)
                cmmAux.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cCantidad, False))
                cmmAux.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(cUnidad, True))
                cmmAux.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(cNoIdentificacion, True))
                cmmAux.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(cDescripcion, True))
                cmmAux.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(cValorUnitario, False))
                cmmAux.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(cImporte, False))
                cmmAux.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cCuentaPredial, False))
                cmmAux.Transaction = trnAux
                cmmAux.ExecuteNonQuery()
                cmmAux.Dispose()

                cmmAux = New OleDb.OleDbCommand
                PrepararComandoPA(cnnPrincipal, cmmAux, "sp_GrabarDatosInformacionAduanera40")
                cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
                cmmAux.Parameters.AddWithValue("@Caja", Caja)
                cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
                cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmmAux.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
                cmmAux.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
                cmmAux.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
                cmmAux.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
                cmmAux.Transaction = trnAux
                cmmAux.ExecuteNonQuery()
                cmmAux.Dispose()

                cmmAux = New OleDb.OleDbCommand
                PrepararComandoPA(cnnPrincipal, cmmAux, "sp_GrabarDatosParte40")
                cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
                cmmAux.Parameters.AddWithValue("@Caja", Caja)
                cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
                cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmmAux.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
                cmmAux.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
                cmmAux.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
                cmmAux.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
                cmmAux.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
                cmmAux.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
                cmmAux.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte, False))
                cmmAux.Transaction = trnAux
                cmmAux.ExecuteNonQuery()
                cmmAux.Dispose()

                cmmAux = New OleDb.OleDbCommand
                PrepararComandoPA(cnnPrincipal, cmmAux, "sp_GrabarDatosPInformacionAduanera40")
                cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
                cmmAux.Parameters.AddWithValue("@Caja", Caja)
                cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
                cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                ' The part-customs step binds SecuenciaPIA under @SecuenciaP and PIASecuenciaIA
                ' under @SecuenciaIA, so the argument names and parameter names do not line up one
                ' to one.
                cmmAux.Parameters.AddWithValue("@SecuenciaP", SecuenciaPIA)
                cmmAux.Parameters.AddWithValue("@SecuenciaIA", PIASecuenciaIA)
                cmmAux.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(PIANumero, True))
                cmmAux.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(PIAFecha, True))
                cmmAux.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(PIAAduana, True))
                cmmAux.Transaction = trnAux
                cmmAux.ExecuteNonQuery()
                cmmAux.Dispose()

                cmmAux = New OleDb.OleDbCommand
                PrepararComandoPA(cnnPrincipal, cmmAux, "sp_GrabarDatosImpuestosRT40")
                cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
                cmmAux.Parameters.AddWithValue("@Caja", Caja)
                cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
                cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmmAux.Parameters.AddWithValue("@Secuencia", SecuenciaI)
                cmmAux.Parameters.AddWithValue("@SecuenciaRT", iSecuenciaRT)
                cmmAux.Parameters.AddWithValue("@TipoDeImpuesto", iTipoDeImpuesto)
                cmmAux.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(iImpuesto, True))
                cmmAux.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(iTasa, False))
                ' The tax importe uses ValidaNulosCampoN with True while tasa uses False, the same
                ' pairing as RegrabarDatosImpuestosRT40.
                cmmAux.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(iImporte, True))
                cmmAux.Transaction = trnAux
                cmmAux.ExecuteNonQuery()
                cmmAux.Dispose()

                cmmAux = New OleDb.OleDbCommand
                PrepararComandoPA(cnnPrincipal, cmmAux, "sp_GrabarDatosAdenda40")
                cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
                cmmAux.Parameters.AddWithValue("@Caja", Caja)
                cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
                cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmmAux.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
                cmmAux.Transaction = trnAux
                cmmAux.ExecuteNonQuery()
                cmmAux.Dispose()

                cmmAux = New OleDb.OleDbCommand
                PrepararComandoPA(cnnPrincipal, cmmAux, "sp_GrabarDatosXML40")
                cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
                cmmAux.Parameters.AddWithValue("@Caja", Caja)
                cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
                cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                cmmAux.Parameters.AddWithValue("@XML", XML)
                cmmAux.Transaction = trnAux
                cmmAux.ExecuteNonQuery()
                cmmAux.Dispose()
                trnAux.Commit()

            Catch ex As Exception
                trnAux.Rollback()
                Throw
            End Try
        End Using
        Return dtsRetorno
    End Function

    ''' <summary>
    ''' Rewrites the full header of an existing invoice by IdFacturaE. Each untyped field goes
    ''' through ValidaNulosCampoA with True, and the Decimal totals go through ValidaNulosCampoN
    ''' with False.
    ''' </summary>
    Function RegrabarDatosComprobante40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal version As Object, ByVal serie As Object, ByVal folio As Object, ByVal fecha As Object, ByVal sello As Object, ByVal formaDePago As Object, ByVal noCertificado As Object, ByVal Certificado As Object, ByVal condicionesDePago As Object, ByVal subtotal As Decimal, ByVal descuento As Decimal, ByVal TipoCambio As Object, ByVal Moneda As Object, ByVal total As Decimal, ByVal ImporteEnLetra As Object, ByVal tipoDeComprobante As Object, ByVal Exportacion As Object, ByVal metodoDePago As Object, ByVal lugarExpedicion As Object, ByVal Confirmacion As Object, ByVal TotalDeImpuestosRetenidos As Decimal, ByVal TotalDeImpuestosTrasladados As Decimal) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosComprobante40")
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(version, True))
        cmmAux.Parameters.AddWithValue("@serie", oProcGenerales.ValidaNulosCampoA(serie, True))
        ' folio is untyped but treated as numeric through ValidaNulosCampoN, while serie stays
        ' text. A non-numeric folio therefore reaches the numeric helper as is.
        cmmAux.Parameters.AddWithValue("@folio", oProcGenerales.ValidaNulosCampoN(folio, False))
        cmmAux.Parameters.AddWithValue("@fecha", oProcGenerales.ValidaNulosCampoA(fecha, True))
        cmmAux.Parameters.AddWithValue("@sello", oProcGenerales.ValidaNulosCampoA(sello, True))
        cmmAux.Parameters.AddWithValue("@formaDePago", oProcGenerales.ValidaNulosCampoA(formaDePago, True))
        cmmAux.Parameters.AddWithValue("@noCertificado", oProcGenerales.ValidaNulosCampoA(noCertificado, True))
        cmmAux.Parameters.AddWithValue("@Certificado", oProcGenerales.ValidaNulosCampoA(Certificado, True))
        cmmAux.Parameters.AddWithValue("@condicionesDePago", oProcGenerales.ValidaNulosCampoA(condicionesDePago, True))
        cmmAux.Parameters.AddWithValue("@subtotal", oProcGenerales.ValidaNulosCampoN(subtotal, False))
        cmmAux.Parameters.AddWithValue("@descuento", oProcGenerales.ValidaNulosCampoN(descuento, False))
        ' TipoCambio is handled as text through ValidaNulosCampoA even though it holds an exchange
        ' rate. Its formatting is up to the caller.
        cmmAux.Parameters.AddWithValue("@TipoCambio", oProcGenerales.ValidaNulosCampoA(TipoCambio, True))
        cmmAux.Parameters.AddWithValue("@Moneda", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        cmmAux.Parameters.AddWithValue("@total", oProcGenerales.ValidaNulosCampoN(total, False))
        cmmAux.Parameters.AddWithValue("@ImporteEnLetra", oProcGenerales.ValidaNulosCampoA(ImporteEnLetra, True))
        cmmAux.Parameters.AddWithValue("@tipoDeComprobante", oProcGenerales.ValidaNulosCampoA(tipoDeComprobante, True))
        cmmAux.Parameters.AddWithValue("@Exportacion", oProcGenerales.ValidaNulosCampoA(Exportacion, True))
        cmmAux.Parameters.AddWithValue("@metodoDePago", oProcGenerales.ValidaNulosCampoA(metodoDePago, True))
        cmmAux.Parameters.AddWithValue("@lugarExpedicion", oProcGenerales.ValidaNulosCampoA(lugarExpedicion, True))
        cmmAux.Parameters.AddWithValue("@Confirmacion", oProcGenerales.ValidaNulosCampoA(Confirmacion, True))
        cmmAux.Parameters.AddWithValue("@TotalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(TotalDeImpuestosRetenidos, False))
        cmmAux.Parameters.AddWithValue("@TotalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(TotalDeImpuestosTrasladados, False))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites the issuer block of an invoice. Numero is an Integer sent through ValidaNulosCampoN
    ''' with True, unlike the amounts elsewhere, which use False.
    ''' </summary>
    Function RegrabarDatosEmisor40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Numero As Integer, ByVal rfc As Object, ByVal nombre As Object, ByVal RegimenFiscal As Object, ByVal FacAtrAdquiriente As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosEmisor40")
        cmmAux.Parameters.AddWithValue("@IdFactura", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@Emisor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        cmmAux.Parameters.AddWithValue("@Emisor_rfc", oProcGenerales.ValidaNulosCampoA(rfc, True))
        cmmAux.Parameters.AddWithValue("@Emisor_nombre", oProcGenerales.ValidaNulosCampoA(nombre, True))
        ' The arguments reach the helper as given, so a DBNull.Value argument is handled by
        ' ValidaNulosCampoA.
        cmmAux.Parameters.AddWithValue("@Emisor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(RegimenFiscal, True))
        cmmAux.Parameters.AddWithValue("@Emisor_FacAtrAdquiriente", oProcGenerales.ValidaNulosCampoA(FacAtrAdquiriente, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites the receiver block of an invoice. Every text field uses the True flag of
    ''' ValidaNulosCampoA.
    ''' </summary>
    Function RegrabarDatosReceptor40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Numero As Integer, ByVal rfc As Object, ByVal nombre As Object, ByVal DomicilioFiscal As Object, ByVal ResidenciaFiscal As Object, ByVal NumRegIdTrib As Object, ByVal RegimenFiscal As Object, ByVal UsoCFDI As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosReceptor40")
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@Receptor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        cmmAux.Parameters.AddWithValue("@Receptor_rfc", oProcGenerales.ValidaNulosCampoA(rfc, True))
        cmmAux.Parameters.AddWithValue("@Receptor_nombre", oProcGenerales.ValidaNulosCampoA(nombre, True))
        ' DomicilioFiscal is bound under @Receptor_codigoPostal and ResidenciaFiscal under
        ' @Receptor_pais. Their positions, not these names, decide which procedure parameter they
        ' fill.
        cmmAux.Parameters.AddWithValue("@Receptor_codigoPostal", oProcGenerales.ValidaNulosCampoA(DomicilioFiscal, True))
        cmmAux.Parameters.AddWithValue("@Receptor_pais", oProcGenerales.ValidaNulosCampoA(ResidenciaFiscal, True))
        cmmAux.Parameters.AddWithValue("@Receptor_NumRegIdTrib", oProcGenerales.ValidaNulosCampoA(NumRegIdTrib, True))
        cmmAux.Parameters.AddWithValue("@Receptor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(RegimenFiscal, True))
        cmmAux.Parameters.AddWithValue("@Receptor_UsoCFDI", oProcGenerales.ValidaNulosCampoA(UsoCFDI, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Updates only the two tax totals for one consecutive of an operation. Both are Decimal and go
    ''' through ValidaNulosCampoN with False.
    ''' </summary>
    Function RegrabarDatosTotalImpuestos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal totalImpuestosRetenidos As Decimal, ByVal totalImpuestosTrasladados As Decimal) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosTotalImpuestos40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@totalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(totalImpuestosRetenidos, False))
        cmmAux.Parameters.AddWithValue("@totalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(totalImpuestosTrasladados, False))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites the stamp data of an existing invoice, located by IdFacturaE instead of the
    ''' operation key used by GrabarDatosComplementoTFD40. CodigoQR is untyped here, so it is bound
    ''' with whatever type it carries, byte array or otherwise.
    ''' </summary>
    Function RegrabarDatosComplementoTFD40(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal Version As String, ByVal UUID As String, ByVal FechaTimbrado As String, ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object, ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object, ByVal CodigoQR As Object, ByVal CadenaOriginal As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosComplementoTFD40")
        cmmAux.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmAux.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, False))
        cmmAux.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, False))
        cmmAux.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado, False))
        cmmAux.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif, False))
        cmmAux.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda, False))
        cmmAux.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD, False))
        cmmAux.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT, False))
        cmmAux.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT, False))
        cmmAux.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        cmmAux.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal, False))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Rewrites concept values for one consecutive. cuentaPredial goes through ValidaNulosCampoA
    ''' with True, and the retained and transferred amounts IR_Importe and IT_Importe are bound
    ''' last.
    ''' </summary>
    Function RegrabarDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal cantidad As Decimal, ByVal unidad As Object, ByVal noIdentificacion As Object, ByVal descripcion As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosConceptos40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cantidad, False))
        cmmAux.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(unidad, True))
        cmmAux.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(noIdentificacion, True))
        cmmAux.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(descripcion, True))
        cmmAux.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(valorUnitario, False))
        cmmAux.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(Importe, False))
        cmmAux.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cuentaPredial, True))
        cmmAux.Parameters.AddWithValue("@IR_importe", oProcGenerales.ValidaNulosCampoN(IR_Importe, False))
        cmmAux.Parameters.AddWithValue("@IT_importe", oProcGenerales.ValidaNulosCampoN(IT_Importe, False))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites one customs entry of a concept, selected by SecuenciaIA after the four-part key.
    ''' Only number, date and customs office are sent to the procedure.
    ''' </summary>
    Function RegrabarDatosInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosInformacionAduanera40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        cmmAux.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        cmmAux.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        cmmAux.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites one part, addressed by the four-part key plus SecuenciaP. Decimal values go through
    ''' ValidaNulosCampoN with False and text through ValidaNulosCampoA with True.
    ''' </summary>
    Function RegrabarDatosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosParte40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        cmmAux.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad, False))
        cmmAux.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        cmmAux.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        cmmAux.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        cmmAux.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario, False))
        cmmAux.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte, False))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites a customs entry attached to a part, addressed by SecuenciaP and then SecuenciaIA
    ''' after the operation key. It sends only IANumero, IAFecha and IAAduana.
    ''' </summary>
    Function RegrabarDatosPInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal, ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosPInformacionAduanera40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        cmmAux.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        cmmAux.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        cmmAux.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        cmmAux.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites one tax line selected by Secuencia and SecuenciaRT within a consecutive.
    ''' TipoDeImpuesto is bound without the null helper.
    ''' </summary>
    Function RegrabarDatosImpuestosRT40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal SecuenciaRT As Integer, ByVal TipoDeImpuesto As String, ByVal impuesto As Object, ByVal tasa As Decimal, ByVal importe As Decimal) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosImpuestosRT40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmmAux.Parameters.AddWithValue("@SecuenciaRT", SecuenciaRT)
        cmmAux.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmmAux.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        cmmAux.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa, False))
        ' importe uses the True flag while tasa uses False. Keep both flags if the two lines are
        ' swapped or reordered.
        cmmAux.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Replaces the addenda of one consecutive, using the same key and conversion as
    ''' GrabarDatosAdenda40 but a separate procedure.
    ''' </summary>
    Function RegrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosAdenda40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Replaces the stored XML of one consecutive. The untyped XML argument is bound as given, so
    ''' its runtime type decides the parameter type.
    ''' </summary>
    Function RegrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal XML As Object) As OleDb.OleDbDataReader
        Dim cnnAux As New OleDb.OleDbConnection
        Dim cmmAux As New OleDb.OleDbCommand
        cnnAux = Nothing
        cmmAux = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnAux)
        PrepararComandoPA(cnnAux, cmmAux, "sp_RegrabarDatosXML40")
        cmmAux.Parameters.AddWithValue("@Almacen", Almacen)
        cmmAux.Parameters.AddWithValue("@Caja", Caja)
        cmmAux.Parameters.AddWithValue("@Operacion", Operacion)
        cmmAux.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmmAux.Parameters.AddWithValue("@XML", XML)
        AbrirConexion(cnnAux)
        Return cmmAux.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

#End Region

End Class
End Namespace
