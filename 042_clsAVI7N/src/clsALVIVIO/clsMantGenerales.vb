' Loads the program's general settings and many catalog lists from stored procedures, and saves
' the mail server settings back. Every method first copies the database and server names into the
' shared gBDD and gSVR values, because that is the only way the names reach the connection; the
' arguments are never passed on directly. The two DataSet methods open one connection, run their
' procedures one after another on it, load each non-empty result into a named table, and then
' close it. The two reader methods return an open reader whose closing also closes the connection.
' Because gBDD and gSVR are shared, each call also changes the target for any later code that
' reads them.
Imports clsProcGenerales
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantGenerales
    ''' <summary>
    ''' Helper instance used only by RegrabarGenerales, which passes each mail setting through
    ''' ValidaNulosCampoA before binding it as a parameter.
    ''' </summary>
    Dim oProcGenerales As clsProcGenerales.clsProcGenerales = New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Returns a DataSet with up to two tables, Generales and Almacenes, read over a single
    ''' connection. A table is added only when its procedure returns rows, so an empty result leaves
    ''' that table out entirely rather than adding it empty. If neither procedure returns rows, the
    ''' DataSet has zero tables, so callers must check Tables.Contains before indexing by name.
    ''' </summary>
    Public Function DSConsultaDatosGenerales(ByVal BDD As String, ByVal SVR As String) As DataSet
        Dim nDataSet As DataSet = New DataSet
        Dim oConn As OleDbConnection = New OleDbConnection
        Dim oComm As OleDbCommand = New OleDbCommand
        ' The new objects are thrown away at once. The code relies on PrepararConexion and
        ' PrepararComandoPA to assign oConn and oComm, since both are used afterwards with no
        ' other assignment.
        oConn = Nothing
        oComm = Nothing

        ' This must run before PrepararConexion, because the database and server names reach the
        ' connection only through these shared values.
        gBDD = BDD : gSVR = SVR

        PrepararConexion(oConn)
        AbrirConexion(oConn)

        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosGenerales")

        ' Using closes this reader before the next command runs. An open data reader occupies its
        ' connection, so the next ExecuteReader on oConn would fail if this reader stayed open.
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("Generales")
                ' Load takes both the schema and the rows from the reader into the table just
                ' added, so the columns are whatever the procedure returns.
                nDataSet.Tables("Generales").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_AlmacenesPorNumero")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("Almacenes")
                nDataSet.Tables("Almacenes").Load(oReader)
            End If
        End Using

        ' The tables already hold the loaded rows, so the returned DataSet stays usable after the
        ' connection closes.
        CerrarConexion(oConn)

        Return nDataSet
    End Function
    ''' <summary>
    ''' Follows the same pattern as DSConsultaDatosGenerales, extended to 36 procedure calls run in
    ''' sequence on one connection. Each result is stored under a short fixed table name that
    ''' callers look up by string. As before, a table is added only when its procedure returns rows,
    ''' so the set can hold anywhere from 0 to 36 tables. Every call reloads all of them, even when
    ''' a caller needs only one list.
    ''' </summary>
    Public Function DSDatosGeneralesYCombosDeProductos(ByVal BDD As String, ByVal SVR As String) As DataSet
        Dim nDataSet As DataSet = New DataSet
        Dim oConn As OleDbConnection = New OleDbConnection
        Dim oComm As OleDbCommand = New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD : gSVR = SVR

        PrepararConexion(oConn)
        AbrirConexion(oConn)

        ' The first two blocks run the same procedures into the same table names as
        ' DSConsultaDatosGenerales, so Generales and Almacenes have the same shape from either
        ' method.
        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosGenerales")

        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("Generales")
                nDataSet.Tables("Generales").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_AlmacenesPorNumero")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("Almacenes")
                nDataSet.Tables("Almacenes").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_PresentacionesPorNombreParaXML")

        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("PRE")
                nDataSet.Tables("PRE").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_ObtenerTiposDeDocumentoPRV")

        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("TDD")
                nDataSet.Tables("TDD").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_MarcasPorNombre")

        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("MAR")
                nDataSet.Tables("MAR").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_DepartamentosPorNombre")

        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("DEP")
                nDataSet.Tables("DEP").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_FamiliasPorNombre")

        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("FAM")
                nDataSet.Tables("FAM").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_ColoresPorNombre")

        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("COL")
                nDataSet.Tables("COL").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_TallasPorNombre")

        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("TAL")
                nDataSet.Tables("TAL").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_ConsultaListasDePreciosBase")
        ' The parameter is added after PrepararComandoPA so it belongs to the command just
        ' prepared, and before ExecuteReader so it is sent. The value 1 is fixed, so callers
        ' cannot vary it.
        oComm.Parameters.AddWithValue("@SoloOpcionesDePrecio", 1)
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("LDPB")
                nDataSet.Tables("LDPB").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_PeriodosDeTiempoPorNumero")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("PDT")
                nDataSet.Tables("PDT").Load(oReader)
            End If
        End Using


        PrepararComandoPA(oConn, oComm, "sp_HistorialDeConfiguracionesGDC")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("ConfCPL")
                nDataSet.Tables("ConfCPL").Load(oReader)
            End If
        End Using


        ' Six configuration procedures, numbered 1 to 6, each fill the GCPLN table with the same
        ' number, GCPLN1 through GCPLN6.
        PrepararComandoPA(oConn, oComm, "sp_LeerConfiguracionGCLN1")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("GCPLN1")
                nDataSet.Tables("GCPLN1").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_LeerConfiguracionGCLN2")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("GCPLN2")
                nDataSet.Tables("GCPLN2").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_LeerConfiguracionGCLN3")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("GCPLN3")
                nDataSet.Tables("GCPLN3").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_LeerConfiguracionGCLN4")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("GCPLN4")
                nDataSet.Tables("GCPLN4").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_LeerConfiguracionGCLN5")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("GCPLN5")
                nDataSet.Tables("GCPLN5").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_LeerConfiguracionGCLN6")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("GCPLN6")
                nDataSet.Tables("GCPLN6").Load(oReader)
            End If
        End Using

        '__TIPOS SAT PARA CONFIGURAR COMERCIALES_____'
        'Tipos de Relación
        PrepararComandoPA(oConn, oComm, "sp_ConsultaTiposDeRelacionVisibleEnCajas")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("TdeRSAT")
                nDataSet.Tables("TdeRSAT").Load(oReader)
            End If
        End Using
        'Uso de CFDI
        PrepararComandoPA(oConn, oComm, "sp_ConsultaUsoCFDI")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("UsoCFDISAT")
                nDataSet.Tables("UsoCFDISAT").Load(oReader)
            End If
        End Using
        'Método de Pago
        PrepararComandoPA(oConn, oComm, "sp_MetodoDePagoSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("MdePSAT")
                nDataSet.Tables("MdePSAT").Load(oReader)
            End If
        End Using
        'Forma de Pago
        PrepararComandoPA(oConn, oComm, "sp_FormaDePagoSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("FdePSAT")
                nDataSet.Tables("FdePSAT").Load(oReader)
            End If
        End Using
        'Unidad de medida
        PrepararComandoPA(oConn, oComm, "sp_UnidadDeMedidaPorNombreSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("UdeMSAT")
                nDataSet.Tables("UdeMSAT").Load(oReader)
            End If
        End Using
        'Tipos de Bancos
        PrepararComandoPA(oConn, oComm, "sp_ObtenerBancosSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("BancosSAT")
                nDataSet.Tables("BancosSAT").Load(oReader)
            End If
        End Using
        'Paises
        PrepararComandoPA(oConn, oComm, "sp_ObtenerPaisesSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("PaisesSAT")
                nDataSet.Tables("PaisesSAT").Load(oReader)
            End If
        End Using
        'Estados
        PrepararComandoPA(oConn, oComm, "sp_ObtenerEstadosSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("EstadosSAT")
                nDataSet.Tables("EstadosSAT").Load(oReader)
            End If
        End Using
        'Municipios
        PrepararComandoPA(oConn, oComm, "sp_ObtenerMunicipiosSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("MunicipiosSAT")
                nDataSet.Tables("MunicipiosSAT").Load(oReader)
            End If
        End Using
        'Moneda
        PrepararComandoPA(oConn, oComm, "sp_TiposDeMonedaPorDescripcionSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("TdeMSAT")
                nDataSet.Tables("TdeMSAT").Load(oReader)
            End If
        End Using
        'Tipos de impuesto de retención
        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosImpuestos")
        ' The same procedure runs twice, with "R" here and "T" in the next block. The only
        ' difference is this parameter value, and it decides whether the rows land in ImpRetSAT or
        ' ImpTraSAT.
        oComm.Parameters.AddWithValue("@TipoDeImpuesto", "R")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("ImpRetSAT")
                nDataSet.Tables("ImpRetSAT").Load(oReader)
            End If
        End Using
        'Tipos de impuesto de traslado
        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosImpuestos")
        oComm.Parameters.AddWithValue("@TipoDeImpuesto", "T")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("ImpTraSAT")
                nDataSet.Tables("ImpTraSAT").Load(oReader)
            End If
        End Using
        'Tipos de opciones de exportación
        PrepararComandoPA(oConn, oComm, "sp_ObtenerExportacionSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("ExportacionSAT")
                nDataSet.Tables("ExportacionSAT").Load(oReader)
            End If
        End Using
        'Periodicidad
        PrepararComandoPA(oConn, oComm, "sp_ObtenerPeriodicidadSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("PeriodicidadSAT")
                nDataSet.Tables("PeriodicidadSAT").Load(oReader)
            End If
        End Using

        'Meses
        PrepararComandoPA(oConn, oComm, "sp_ObtenerMesesSAT")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("MesesSAT")
                nDataSet.Tables("MesesSAT").Load(oReader)
            End If
        End Using



        ' These last three procedures get no parameters from this method, so every call loads the
        ' same lists no matter who calls it.
        PrepararComandoPA(oConn, oComm, "sp_ObtenerNavesDeAlmacen")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("NAV")
                nDataSet.Tables("NAV").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_ObtenerZonasDeNA")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("ZNA")
                nDataSet.Tables("ZNA").Load(oReader)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_ObtenerAnaquelesDeZNA")
        Using oReader As OleDbDataReader = oComm.ExecuteReader()
            If oReader.HasRows Then
                nDataSet.Tables.Add("ANA")
                nDataSet.Tables("ANA").Load(oReader)
            End If
        End Using


        ' This closes the single connection shared by every block above. Each reader was already
        ' disposed by its Using block.
        CerrarConexion(oConn)
        Return nDataSet
    End Function
    ''' <summary>
    ''' Returns an open reader over sp_ConsultaDatosGenerales instead of a DataSet. CloseConnection
    ''' ties the connection's life to the reader, so the caller owns it: closing or disposing the
    ''' reader closes the connection, and a reader that is never closed keeps the connection open.
    ''' </summary>
    Public Function ConsultaDatosGenerales(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim oConn As OleDbConnection = New OleDbConnection
        Dim oComm As OleDbCommand = New OleDbCommand
        Dim oReader As OleDbDataReader
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(oConn)
        ' Unlike the DataSet methods, the command is prepared before the connection is opened.
        ' This works because the connection only has to be open when ExecuteReader runs.
        PrepararComandoPA(oConn, oComm, "sp_ConsultaDatosGenerales")
        'abrir la conexión
        AbrirConexion(oConn)
        oReader = oComm.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

        Return oReader
    End Function
    ''' <summary>
    ''' Saves four mail server settings through sp_RegrabarGenerales and returns that procedure's
    ''' reader. As with ConsultaDatosGenerales, closing the reader closes the connection, so the
    ''' caller must close it even when no rows are read. Each value arrives as Object and goes
    ''' through ValidaNulosCampoA with True before it is bound.
    ''' </summary>
    Public Function RegrabarGenerales(ByVal BDD As String, ByVal SVR As String, ByVal ServidorDeCorreoSMTP As Object, ByVal UsuarioDeCorreoSMTP As Object, ByVal PasswordDeCorreoSMTP As Object, ByVal PuertoDeCorreoSMTP As Object) As OleDbDataReader
        Dim oConn As OleDbConnection = New OleDbConnection
        Dim oComm As OleDbCommand = New OleDbCommand
        Dim oReader As OleDbDataReader
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_RegrabarGenerales")
        ' @Llave is fixed at 1, so every call writes to the same key. OleDb binds stored procedure
        ' parameters by position, so these five additions must stay in the order the procedure
        ' declares its parameters.
        oComm.Parameters.AddWithValue("@Llave", 1)
        oComm.Parameters.AddWithValue("@ServidorDeCorreoSMTP", oProcGenerales.ValidaNulosCampoA(ServidorDeCorreoSMTP, True))
        oComm.Parameters.AddWithValue("@UsuarioDeCorreoSMTP", oProcGenerales.ValidaNulosCampoA(UsuarioDeCorreoSMTP, True))
        oComm.Parameters.AddWithValue("@PasswordDeCorreoSMTP", oProcGenerales.ValidaNulosCampoA(PasswordDeCorreoSMTP, True))
        oComm.Parameters.AddWithValue("@PuertoDeCorreoSMTP", oProcGenerales.ValidaNulosCampoA(PuertoDeCorreoSMTP, True))
        ' The connection is opened only after every parameter is bound, immediately before
        ' execution.
        AbrirConexion(oConn)
        oReader = oComm.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return oReader
    End Function
End Class
End Namespace
