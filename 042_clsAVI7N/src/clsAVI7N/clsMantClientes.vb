' Wraps the customer stored procedures behind one class: customer searches, full customer reads,
' inserts and updates, photo and log updates, deletes, loyalty points, CFDI use, financial
' accounts and trial registrations. Almost every method follows the same sequence. It stores the
' database and server names in the shared gBDD and gSVR, calls PrepararConexion, names the
' procedure through PrepararComandoPA, binds parameters, calls AbrirConexion and returns the
' reader from EjecutarLector without closing anything. DSInformacionGeneralCliente is the
' exception: it fills a DataSet with six tables taken from two databases. gBDD and gSVR keep
' whatever the most recent call wrote.
Imports System.Data.OleDb
Namespace clsAVI7N
''' <summary>
''' Holds no database settings of its own. Each call receives BDD and SVR and copies them into gBDD
''' and gSVR before any connection is prepared, so callers must pass both values every time.
''' </summary>
Public Class clsMantClientes

    ''' <summary>
    ''' Created once per instance. It runs incoming values through ValidaNulosCampoA and
    ''' ValidaNulosCampoN before they are bound as command parameters.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Runs sp_ClientesPorNumero with no parameters. Nothing here closes the connection or the
    ''' command, so the caller owns the returned reader and must close it.
    ''' </summary>
    Public Function ConsultaClientesPorNumero(BDD As String, SVR As String) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        ' The method uses these variables only after PrepararConexion and PrepararComandoPA have
        ' run, so it depends on those helpers to supply the connection and command.
        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        ' These assignments must come before PrepararConexion. That call is the next step to run
        ' after gBDD and gSVR change.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ClientesPorNumero")
        ' The connection is opened only after the command has been prepared, and parameters are
        ' bound before this step in the methods that take them.
        AbrirConexion(CnnDtb)
        ' The reader is returned while its connection is still open, and rows are read lazily as
        ' the caller advances it.
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Same sequence as ConsultaClientesPorNumero, but runs sp_ClientesPorNombre. It takes no
    ''' search value, so any filtering happens inside the procedure.
    ''' </summary>
    Public Function ConsultaClientesPorNombre(BDD As String, SVR As String) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ClientesPorNombre")
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Returns the customers that sp_ClientesPorEmpresa selects for one Empresa value. Empresa is
    ''' an Integer and is bound directly without going through oProcGenerales.
    ''' </summary>
    Public Function ConsultaClientesPorEmpresa(BDD As String, SVR As String, Empresa As Integer) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ClientesPorEmpresa")
        ' The parameter can only be added after PrepararComandoPA has produced CmdDtb. The OLE DB
        ' provider matches stored-procedure parameters by position, not by name, so this order
        ' must follow the procedure's signature.
        CmdDtb.Parameters.AddWithValue("@Empresa", Empresa)
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Builds a DataSet with the tables Addendas, Saldos, Cliente, Asignados, Disponible and
    ''' AddendasXCliente. The first table comes from the database fixed as "Addendas" on SVR, and
    ''' the other five come from BDD on SVR. The DataSet is returned detached, so no connection
    ''' stays open afterwards.
    ''' </summary>
    Public Function DSInformacionGeneralCliente(BDD As String, SVR As String, Cliente As Integer, FechaDeProceso As Date) As DataSet
        Dim DS As New DataSet
        Dim CnnDtb As New OleDbConnection
        ' The database name is overwritten to read the Addendas table. It is set back to BDD
        ' further down, before the customer queries, and without that reset those queries would
        ' run against the wrong database.
        gBDD = "Addendas"
        gSVR = SVR
        PrepararConexion(CnnDtb)

        ' A new connection is built from the prepared connection string and passed to the adapter
        ' closed. Fill opens it and closes it again, and the Using block disposes of it even if
        ' Fill throws.
        Using CnxDtB As New OleDbConnection(CnnDtb.ConnectionString)
            Dim DtAOleDb As New OleDbDataAdapter
            Dim CmdDtb As New OleDbCommand

            CmdDtb.Connection = CnxDtB
            CmdDtb.CommandType = CommandType.StoredProcedure
            ' Sixty seconds replaces the command's default timeout of thirty seconds for this
            ' query.
            CmdDtb.CommandTimeout = 60
            CmdDtb.CommandText = "spObtenerAddendas"
            DtAOleDb.SelectCommand = CmdDtb
            ' Fill creates the table named Addendas. If the procedure returns more than one result
            ' set, the extra tables become Addendas1, Addendas2 and so on.
            DtAOleDb.Fill(DS, "Addendas")
        End Using

        gBDD = BDD
        gSVR = SVR
        ' PrepararConexion runs a second time so that the connection string used by the next two
        ' blocks reflects BDD again rather than Addendas.
        PrepararConexion(CnnDtb)

        Using CnxDtB As New OleDbConnection(CnnDtb.ConnectionString)
            Dim DtAOleDb As New OleDbDataAdapter
            Dim CmdDtb As New OleDbCommand

            CmdDtb.Connection = CnxDtB
            CmdDtb.CommandType = CommandType.StoredProcedure
            CmdDtb.CommandTimeout = 60
            CmdDtb.CommandText = "sp_ConsultaAbonosConSaldoXCliente"
            CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
            CmdDtb.Parameters.AddWithValue("@FechaDeProceso", FechaDeProceso)
            ' @IdVentaE is always sent as the Integer 0. Because OLE DB binds by position, the
            ' three values here must stay in the order Cliente, FechaDeProceso, IdVentaE.
            CmdDtb.Parameters.AddWithValue("@IdVentaE", 0)
            DtAOleDb.SelectCommand = CmdDtb
            DtAOleDb.Fill(DS, "Saldos")
        End Using

        ' One command serves four procedures. Its single @Cliente parameter stays in the
        ' collection across every CommandText change, so each procedure receives exactly that one
        ' value. A procedure that needs more parameters would require its own command or its own
        ' additions.
        Using CnxDtB As New OleDbConnection(CnnDtb.ConnectionString)
            Dim DtAOleDb As New OleDbDataAdapter
            Dim CmdDtb As New OleDbCommand
            CmdDtb.Connection = CnxDtB
            CmdDtb.CommandType = CommandType.StoredProcedure
            CmdDtb.CommandTimeout = 60
            CmdDtb.CommandText = "sp_DatosCliente"
            CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
            DtAOleDb.SelectCommand = CmdDtb
            DtAOleDb.Fill(DS, "Cliente")

            ' SelectCommand already points at this command object, so changing CommandText is what
            ' actually switches the procedure. Each Fill that follows adds a new table named for
            ' its step.
            CmdDtb.CommandText = "sp_ProductosAsignadosPorCliente"
            DtAOleDb.SelectCommand = CmdDtb
            DtAOleDb.Fill(DS, "Asignados")

            CmdDtb.CommandText = "sp_InformacionBaseXClienteCXC"
            DtAOleDb.SelectCommand = CmdDtb
            DtAOleDb.Fill(DS, "Disponible")

            CmdDtb.CommandText = "sp_AddendasCliente"
            DtAOleDb.SelectCommand = CmdDtb
            DtAOleDb.Fill(DS, "AddendasXCliente")
        End Using

        ' If any Fill throws, the exception leaves the method and the DataSet built so far is
        ' never returned. The Using blocks still close their connections.
        Return DS
    End Function

    ''' <summary>
    ''' Runs the same sp_DatosCliente procedure that fills the Cliente table above, but returns a
    ''' live reader that the caller must close.
    ''' </summary>
    Public Function ConsultaDatosClientes(BDD As String, SVR As String, Cliente As Integer) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_DatosCliente")
        CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Looks up customers by RFC through sp_ClientePorRFC. The RFC text is passed through
    ''' ValidaNulosCampoA with True before it is bound.
    ''' </summary>
    Public Function ClientePorRFC(BDD As String, SVR As String, RFC As String) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ClientePorRFC")
        ' What ValidaNulosCampoA returns is what reaches the procedure, and AddWithValue picks the
        ' OLE DB type from that returned value, not from the declared String.
        CmdDtb.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    Public Function ClientesSeleccionPorNombre(BDD As String, SVR As String, Nombre As Object) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ClientesPorNombre2")
        CmdDtb.Parameters.AddWithValue("@CadenaDeBusqueda", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Inserts a customer through sp_GrabarCliente by binding 28 parameters in a fixed order. Any
    ''' reply the procedure sends comes back as an open reader that the caller must close.
    ''' </summary>
    Public Function GrabarCliente(BDD As String, SVR As String, RFC As Object, Nombre As String, RegimenDeCapital As Object, Calle As String, NoExterior As Object, NoInterior As Object, Colonia As String, Localidad As Object, Referencia As Object, Municipio As String, Estado As String, Pais As String, CodigoPostal As Object, Telefono As Object, Celular As Object, email1 As Object, email2 As Object, LimiteDeCredito As Decimal, ListaDePreciosAsignada As Object, Activo As Boolean, EnviarPDF As Boolean, EnviarXML As Boolean, NumRegIdTrib As Object, RfcEmisorCtaOrd As Object, NomBancoOrdExt As Object, RegimenFiscal As Object, UsuarioARegrabar As String, FechaDeActualizacion As Date) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_GrabarCliente")
        ' OLE DB binds these values by position, so adding, removing or reordering a line has to
        ' match the parameter list of sp_GrabarCliente exactly.
        CmdDtb.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
        CmdDtb.Parameters.AddWithValue("@Nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        CmdDtb.Parameters.AddWithValue("@RegimenDeCapital", oProcGenerales.ValidaNulosCampoA(RegimenDeCapital, True))
        CmdDtb.Parameters.AddWithValue("@Calle", oProcGenerales.ValidaNulosCampoA(Calle, True))
        CmdDtb.Parameters.AddWithValue("@NoExterior", oProcGenerales.ValidaNulosCampoA(NoExterior, True))
        CmdDtb.Parameters.AddWithValue("@NoInterior", oProcGenerales.ValidaNulosCampoA(NoInterior, True))
        CmdDtb.Parameters.AddWithValue("@Colonia", oProcGenerales.ValidaNulosCampoA(Colonia, True))
        CmdDtb.Parameters.AddWithValue("@Localidad", oProcGenerales.ValidaNulosCampoA(Localidad, True))
        CmdDtb.Parameters.AddWithValue("@Referencia", oProcGenerales.ValidaNulosCampoA(Referencia, True))
        CmdDtb.Parameters.AddWithValue("@Municipio", oProcGenerales.ValidaNulosCampoA(Municipio, True))
        CmdDtb.Parameters.AddWithValue("@Estado", oProcGenerales.ValidaNulosCampoA(Estado, True))
        CmdDtb.Parameters.AddWithValue("@Pais", oProcGenerales.ValidaNulosCampoA(Pais, True))
        ' Numeric-style fields go through ValidaNulosCampoN, and text fields go through
        ' ValidaNulosCampoA with True. Each field keeps its own True or False flag, so copy the
        ' flag along with the field when editing.
        CmdDtb.Parameters.AddWithValue("@CodigoPostal", oProcGenerales.ValidaNulosCampoN(CodigoPostal, False))
        CmdDtb.Parameters.AddWithValue("@Telefono", oProcGenerales.ValidaNulosCampoA(Telefono, True))
        CmdDtb.Parameters.AddWithValue("@Celular", oProcGenerales.ValidaNulosCampoA(Celular, True))
        CmdDtb.Parameters.AddWithValue("@email1", oProcGenerales.ValidaNulosCampoA(email1, True))
        CmdDtb.Parameters.AddWithValue("@email2", oProcGenerales.ValidaNulosCampoA(email2, True))
        CmdDtb.Parameters.AddWithValue("@LimiteDeCredito", oProcGenerales.ValidaNulosCampoN(LimiteDeCredito, False))
        ' ListaDePreciosAsignada is the only value in this list sent through ValidaNulosCampoN
        ' with True. The other ValidaNulosCampoN calls here use False.
        CmdDtb.Parameters.AddWithValue("@ListaDePreciosAsignada", oProcGenerales.ValidaNulosCampoN(ListaDePreciosAsignada, True))
        ' The Boolean flags Activo, EnviarPDF and EnviarXML are also passed through
        ' ValidaNulosCampoN with False before binding.
        CmdDtb.Parameters.AddWithValue("@Activo", oProcGenerales.ValidaNulosCampoN(Activo, False))
        CmdDtb.Parameters.AddWithValue("@EnviarPDF", oProcGenerales.ValidaNulosCampoN(EnviarPDF, False))
        CmdDtb.Parameters.AddWithValue("@EnviarXML", oProcGenerales.ValidaNulosCampoN(EnviarXML, False))
        CmdDtb.Parameters.AddWithValue("@NumRegIdTrib", oProcGenerales.ValidaNulosCampoA(NumRegIdTrib, True))
        CmdDtb.Parameters.AddWithValue("@RfcEmisorCtaOrd", oProcGenerales.ValidaNulosCampoA(RfcEmisorCtaOrd, True))
        CmdDtb.Parameters.AddWithValue("@NomBancoOrdExt", oProcGenerales.ValidaNulosCampoA(NomBancoOrdExt, True))
        CmdDtb.Parameters.AddWithValue("@RegimenFiscal", oProcGenerales.ValidaNulosCampoA(RegimenFiscal, True))
        ' The caller's UsuarioARegrabar value is sent under the parameter name @Usuario.
        CmdDtb.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(UsuarioARegrabar, True))
        ' The date is bound directly without validation. A .NET Date is inferred as
        ' OleDbType.DBTimeStamp, so the time of day is sent along with the date.
        CmdDtb.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    Public Function RegrabarDatosCliente(BDD As String, SVR As String, Cliente As Integer, RFC As Object, Nombre As String, RegimenDeCapital As Object, Calle As String, NoExterior As Object, NoInterior As Object, Colonia As String, Localidad As Object, Referencia As Object, Municipio As String, Estado As String, Pais As String, CodigoPostal As Object, Telefono As Object, Celular As Object, email1 As Object, email2 As Object, LimiteDeCredito As Decimal, ListaDePreciosAsignada As Object, Activo As Boolean, EnviarPDF As Boolean, EnviarXML As Boolean, NumRegIdTrib As Object, RfcEmisorCtaOrd As Object, NomBancoOrdExt As Object, RegimenFiscal As Object, UsuarioARegrabar As String, FechaDeActualizacion As Date) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_RegrabarCliente")
        ' @Cliente comes first, so every later value shifts one position compared with
        ' GrabarCliente. The procedure's signature has to reflect that shift.
        CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
        CmdDtb.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
        CmdDtb.Parameters.AddWithValue("@Nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        CmdDtb.Parameters.AddWithValue("@RegimenDeCapital", oProcGenerales.ValidaNulosCampoA(RegimenDeCapital, True))
        CmdDtb.Parameters.AddWithValue("@Calle", oProcGenerales.ValidaNulosCampoA(Calle, True))
        CmdDtb.Parameters.AddWithValue("@NoExterior", oProcGenerales.ValidaNulosCampoA(NoExterior, True))
        CmdDtb.Parameters.AddWithValue("@NoInterior", oProcGenerales.ValidaNulosCampoA(NoInterior, True))
        CmdDtb.Parameters.AddWithValue("@Colonia", oProcGenerales.ValidaNulosCampoA(Colonia, True))
        CmdDtb.Parameters.AddWithValue("@Localidad", oProcGenerales.ValidaNulosCampoA(Localidad, True))
        CmdDtb.Parameters.AddWithValue("@Referencia", oProcGenerales.ValidaNulosCampoA(Referencia, True))
        CmdDtb.Parameters.AddWithValue("@Municipio", oProcGenerales.ValidaNulosCampoA(Municipio, True))
        CmdDtb.Parameters.AddWithValue("@Estado", oProcGenerales.ValidaNulosCampoA(Estado, True))
        CmdDtb.Parameters.AddWithValue("@Pais", oProcGenerales.ValidaNulosCampoA(Pais, True))
        CmdDtb.Parameters.AddWithValue("@CodigoPostal", oProcGenerales.ValidaNulosCampoN(CodigoPostal, False))
        CmdDtb.Parameters.AddWithValue("@Telefono", oProcGenerales.ValidaNulosCampoA(Telefono, True))
        CmdDtb.Parameters.AddWithValue("@Celular", oProcGenerales.ValidaNulosCampoA(Celular, True))
        CmdDtb.Parameters.AddWithValue("@email1", oProcGenerales.ValidaNulosCampoA(email1, True))
        CmdDtb.Parameters.AddWithValue("@email2", oProcGenerales.ValidaNulosCampoA(email2, True))
        CmdDtb.Parameters.AddWithValue("@LimiteDeCredito", oProcGenerales.ValidaNulosCampoN(LimiteDeCredito, False))
        CmdDtb.Parameters.AddWithValue("@ListaDePreciosAsignada", oProcGenerales.ValidaNulosCampoN(ListaDePreciosAsignada, True))
        CmdDtb.Parameters.AddWithValue("@Activo", oProcGenerales.ValidaNulosCampoN(Activo, False))
        CmdDtb.Parameters.AddWithValue("@EnviarPDF", oProcGenerales.ValidaNulosCampoN(EnviarPDF, False))
        CmdDtb.Parameters.AddWithValue("@EnviarXML", oProcGenerales.ValidaNulosCampoN(EnviarXML, False))
        CmdDtb.Parameters.AddWithValue("@NumRegIdTrib", oProcGenerales.ValidaNulosCampoA(NumRegIdTrib, True))
        CmdDtb.Parameters.AddWithValue("@RfcEmisorCtaOrd", oProcGenerales.ValidaNulosCampoA(RfcEmisorCtaOrd, True))
        CmdDtb.Parameters.AddWithValue("@NomBancoOrdExt", oProcGenerales.ValidaNulosCampoA(NomBancoOrdExt, True))
        CmdDtb.Parameters.AddWithValue("@RegimenFiscal", oProcGenerales.ValidaNulosCampoA(RegimenFiscal, True))
        CmdDtb.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(UsuarioARegrabar, True))
        CmdDtb.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Replaces a customer's photograph. Only ExtensionDeLaFoto is validated, and Fotografia is
    ''' bound as received, with its OLE DB type inferred from its runtime value (for example, a Byte
    ''' array maps to VarBinary).
    ''' </summary>
    Public Function RegrabarFotografia(BDD As String, SVR As String, Cliente As Integer, Fotografia As Object, ExtensionDeLaFoto As Object) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        ' gBDD and gSVR were set above the Dim lines. That order still works because all that
        ' matters is that they are set before this call.
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_RegrabarClienteFotografia")
        CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
        CmdDtb.Parameters.AddWithValue("@Fotografia", Fotografia)
        CmdDtb.Parameters.AddWithValue("@ExtensionDeLaFoto", oProcGenerales.ValidaNulosCampoA(ExtensionDeLaFoto, True))
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Writes a customer's Bitacora value through sp_RegrabarClienteBitacora. Bitacora is an Object
    ''' bound without validation, so its type is inferred at run time.
    ''' </summary>
    Public Function RegrabarBitacora(BDD As String, SVR As String, Cliente As Integer, Bitacora As Object) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_RegrabarClienteBitacora")
        CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
        CmdDtb.Parameters.AddWithValue("@Bitacora", Bitacora)
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Deletes a customer through sp_BorrarCliente. Even a delete returns an open reader, and the
    ''' caller must close it to release the connection.
    ''' </summary>
    Public Function BorrarCliente(BDD As String, SVR As String, Cliente As Integer) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_BorrarCliente")
        CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Calls sp_ActualizaClienteHost for one customer. The only input is the customer number, and
    ''' any result comes back as a reader.
    ''' </summary>
    Public Function ActualizarClienteHost(BDD As String, SVR As String, Cliente As Integer) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ActualizaClienteHost")
        CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Sends two Decimal point amounts and a movement type to sp_ActualizaPuntosAcumulados. All
    ''' four values are bound directly: the decimals map to OleDbType.Decimal, and TipoDeMovimiento
    ''' goes through unchanged without ValidaNulosCampoA.
    ''' </summary>
    Public Function ActualizaPuntosAcumulados(
                                       BDD As String, SVR As String, Cliente As Integer,
                                       PuntosPorVentaC As Decimal, PuntosPorVentaH As Decimal,
                                       TipoDeMovimiento As String) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ActualizaPuntosAcumulados")
        CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
        CmdDtb.Parameters.AddWithValue("@PuntosPorVentaC", PuntosPorVentaC)
        CmdDtb.Parameters.AddWithValue("@PuntosPorVentaH", PuntosPorVentaH)
        CmdDtb.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Stores the UsoCFDI text for one customer. UsoCFDI is bound exactly as given, and the reader
    ''' is named dr here but is handled like the others.
    ''' </summary>
    Public Function ActualizaUsoCFDIxCliente(BDD As String, SVR As String, Cliente As Integer, UsoCFDI As String) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim dr As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        dr = Nothing

        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ActualizaUsoCFDIxCliente")
        CmdDtb.Parameters.AddWithValue("@Cliente", Cliente)
        CmdDtb.Parameters.AddWithValue("@UsoCFDI", UsoCFDI)
        AbrirConexion(CnnDtb)
        dr = EjecutarLector(CnnDtb, CmdDtb)
        Return dr
    End Function

    ''' <summary>
    ''' Runs sp_TelefonosDeClientes with no parameters and returns the reader open for the caller to
    ''' iterate and close.
    ''' </summary>
    Public Function TelefonosDeClientes(BDD As String, SVR As String) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_TelefonosDeClientes")
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Deletes one financial-account row identified by both Cliente and Registro. Both values pass
    ''' through ValidaNulosCampoN with True, even though Integer arguments in Visual Basic can never
    ''' be Nothing (a Nothing argument arrives as 0).
    ''' </summary>
    Public Function BorrarCuentaFinanciera(BDD As String, SVR As String, Cliente As Integer, Registro As Integer) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_BorrarCuentaFinanciera")
        CmdDtb.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        CmdDtb.Parameters.AddWithValue("@Registro", oProcGenerales.ValidaNulosCampoN(Registro, True))
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Lists a customer's financial accounts through sp_ConsultaCuentasFinancieras. The customer
    ''' number goes through the same ValidaNulosCampoN(…, True) path as in the delete.
    ''' </summary>
    Public Function ConsultaCuentasFinancieras(BDD As String, SVR As String, Cliente As Integer) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ConsultaCuentasFinancieras")
        CmdDtb.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Like ConsultaCuentasFinancieras, but the procedure also receives Banco after passing it
    ''' through ValidaNulosCampoA. The two values are bound in the order Cliente, Banco.
    ''' </summary>
    Public Function ConsultaCuentasFinancierasXBanco(BDD As String, SVR As String, Cliente As Integer, Banco As String) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_ConsultaCuentasFinancierasXBanco")
        CmdDtb.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        CmdDtb.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoA(Banco, True))
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Saves a financial account through sp_GrabarCuentaFinanciera with four positional values:
    ''' Cliente, Banco, RFC and Cuenta. RFC is typed Object, so callers may pass a non-string value.
    ''' </summary>
    Public Function GrabarCuentaFinanciera(BDD As String, SVR As String, Cliente As Integer, Banco As String, RFC As Object, Cuenta As String) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_GrabarCuentaFinanciera")
        CmdDtb.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        CmdDtb.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoA(Banco, True))
        CmdDtb.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
        CmdDtb.Parameters.AddWithValue("@Cuenta", oProcGenerales.ValidaNulosCampoA(Cuenta, True))
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

    ''' <summary>
    ''' Records a trial-period contact through sp_RegistrarClientePeriodoDePrueba. All four contact
    ''' values pass through ValidaNulosCampoA with True before binding, and no customer number is
    ''' involved.
    ''' </summary>
    Public Function RegistrarPeriodoDePrueba(BDD As String, SVR As String, Nombre As String, Telefono As String, Movil As String, email1 As Object) As OleDbDataReader
        Dim CnnDtb As New OleDbConnection
        Dim CmdDtb As New OleDbCommand
        Dim ResultaLecturaDTR As OleDbDataReader

        CnnDtb = Nothing
        CmdDtb = Nothing
        ResultaLecturaDTR = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnnDtb)
        PrepararComandoPA(CnnDtb, CmdDtb, "sp_RegistrarClientePeriodoDePrueba")
        CmdDtb.Parameters.AddWithValue("@Nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        CmdDtb.Parameters.AddWithValue("@Telefono", oProcGenerales.ValidaNulosCampoA(Telefono, True))
        CmdDtb.Parameters.AddWithValue("@Movil", oProcGenerales.ValidaNulosCampoA(Movil, True))
        CmdDtb.Parameters.AddWithValue("@email1", oProcGenerales.ValidaNulosCampoA(email1, True))
        AbrirConexion(CnnDtb)
        ResultaLecturaDTR = EjecutarLector(CnnDtb, CmdDtb)
        Return ResultaLecturaDTR
    End Function

End Class
End Namespace
