' Wraps a set of employee stored procedures, one public function each, all running over OLE DB.
' Each call first copies its BDD and SVR arguments into gBDD and gSVR. It then hands Nothing
' variables to PrepararConexion and PrepararComandoPA, adds parameters to the command that
' results, opens the connection through AbrirConexion and executes. Every function except
' DSInformacionGeneralEmpleado returns a live OleDbDataReader tied to its connection.
' DSInformacionGeneralEmpleado fills and returns a disconnected DataSet instead. Many values pass
' through oProcGenerales.ValidaNulosCampoA or ValidaNulosCampoN before they become parameters.
Imports System.Data.OleDb
Namespace clsALVIVIO
Public Class clsMantEmpleados
    ''' <summary>
    ''' One helper instance per clsMantEmpleados object, used only for its ValidaNulosCampoA and
    ''' ValidaNulosCampoN calls.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Runs sp_EmpleadosPorNombre with no parameters and returns the open reader over its rows.
    ''' </summary>
    Public Function ConsultaEmpleadosPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        ' Both variables are Nothing when they are passed on, and the objects built on the Dim
        ' lines are dropped. The lines below rely on PrepararConexion and PrepararComandoPA
        ' assigning Connection and Command, since Command.ExecuteReader is used afterwards.
        Connection = Nothing
        Command = Nothing
        ' gBDD and gSVR are not declared in this class. They are set before PrepararConexion runs,
        ' and each call overwrites whatever the previous call stored in them.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_EmpleadosPorNombre")

        Call AbrirConexion(Connection)
        ' The connection is left open and the reader goes to the caller, who owns it and must
        ' close it. ExecuteReader is called with CommandBehavior.CloseConnection, so closing
        ' the reader also closes the connection.
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Runs sp_EmpleadosPorAlmacen with the single Almacen value and returns the open reader,
    ''' following the same prepare, open and execute order as the other reader functions.
    ''' </summary>
    Public Function ConsultaClientesPorAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_EmpleadosPorAlmacen")
        ' AddWithValue infers an integer OleDb type from the Integer argument, and this is the
        ' only parameter sent.
        Command.Parameters.AddWithValue("@Almacen", Almacen)
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Builds a DataSet from sp_DatosEmpleado with one table named Empleado, using its own
    ''' connection rather than the AbrirConexion path the other functions take.
    ''' </summary>
    Public Function DSInformacionGeneralEmpleado(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer, ByVal FechaDeProceso As Date) As DataSet
        Dim oDataset As New DataSet
        Dim oConn As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        ' oConn is passed to PrepararConexion only so that its ConnectionString can seed the
        ' connection used below. That connection is the one the Using block disposes.
        PrepararConexion(oConn)

        Using Connection As New OleDbConnection(oConn.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter()
            Dim Command As New OleDbCommand
            Command.Connection = Connection
            Command.CommandType = CommandType.StoredProcedure
            ' Sixty seconds, double the OleDbCommand default of 30, before the command is
            ' abandoned with a timeout error.
            Command.CommandTimeout = 60

            Command.CommandText = "sp_DatosEmpleado"
            Command.Parameters.AddWithValue("@Empleado", Empleado)
            Adaptador.SelectCommand = Command
            ' Fill opens the closed connection itself and closes it again when it finishes, which
            ' is why this method needs no explicit Open. Calling Fill again into the same DataSet
            ' would add rows to the existing Empleado table rather than replace them.
            Adaptador.Fill(oDataset, "Empleado")
        End Using
        ' The DataSet stays usable after the Using block disposes the connection, because Fill has
        ' already copied the rows into memory.
        Return oDataset
    End Function


    ''' <summary>
    ''' Runs the same sp_DatosEmpleado as DSInformacionGeneralEmpleado but streams the rows through
    ''' a reader, so the connection stays open until the caller closes that reader.
    ''' </summary>
    Public Function ConsultaDatosEmpleado(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_DatosEmpleado")
        Command.Parameters.AddWithValue("@Empleado", Empleado)
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    Public Function EmpleadosSeleccionPorNombre(ByVal BDD As String, ByVal SVR As String, ByVal Nombre As Object) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_EmpleadosPorNombre2")
        Command.Parameters.AddWithValue("@CadenaDeBusqueda", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function GrabarEmpleado(ByVal BDD As String, ByVal SVR As String, ByVal Nombre As String, ByVal ApellidoPaterno As Object, ByVal ApellidoMaterno As Object, ByVal Calle As String, ByVal NoExterior As Object, ByVal NoInterior As Object, ByVal Pais As String, ByVal Estado As String, ByVal Municipio As String, ByVal Colonia As String, ByVal CodigoPostal As Object, ByVal Telefono As Object, ByVal Celular As Object, ByVal email1 As Object, ByVal RFC As Object, ByVal CURP As Object, ByVal NSS As Object, ByVal Licencia As Object, ByVal VigenciaLicencia As Object, ByVal FactorRH As Object, ByVal NotificarA As Object, ByVal TelefonoNotificar As Object, ByVal CelularNotificar As Object, ByVal Almacen As Integer, ByVal Plaza As Integer, ByVal TipoEmpleado As Integer, ByVal PorcComision As Decimal, ByVal FechaIngreso As Object, ByVal Horario As Integer, ByVal Activo As Boolean, ByVal FechaBaja As Object, ByVal MotivoBaja As Object, ByVal Perfil As Object) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_GrabarEmpleado")
        ' OleDb binds parameters by position, so the order of these Add calls must match the
        ' procedure's parameter list. Here every argument is passed as given, without the
        ' ValidaNulosCampo helpers that RegrabarDatosEmpleado applies to the same fields.
        Command.Parameters.AddWithValue("@Nombre", Nombre)
        Command.Parameters.AddWithValue("@ApellidoPaterno", ApellidoPaterno)
        Command.Parameters.AddWithValue("@ApellidoMaterno", ApellidoMaterno)
        Command.Parameters.AddWithValue("@Calle", Calle)
        Command.Parameters.AddWithValue("@NoExterior", NoExterior)
        Command.Parameters.AddWithValue("@NoInterior", NoInterior)
        Command.Parameters.AddWithValue("@Pais", Pais)
        Command.Parameters.AddWithValue("@Estado", Estado)
        Command.Parameters.AddWithValue("@Municipio", Municipio)
        Command.Parameters.AddWithValue("@Colonia", Colonia)
        Command.Parameters.AddWithValue("@CodigoPostal", CodigoPostal)
        Command.Parameters.AddWithValue("@Telefono", Telefono)
        Command.Parameters.AddWithValue("@Celular", Celular)
        Command.Parameters.AddWithValue("@email1", email1)
        Command.Parameters.AddWithValue("@RFC", RFC)
        Command.Parameters.AddWithValue("@CURP", CURP)
        Command.Parameters.AddWithValue("@NSS", NSS)
        Command.Parameters.AddWithValue("@LICENCIA", Licencia)
        Command.Parameters.AddWithValue("@VigenciaLicencia", VigenciaLicencia)
        Command.Parameters.AddWithValue("@FactorRH", FactorRH)
        Command.Parameters.AddWithValue("@NotificarA", NotificarA)
        Command.Parameters.AddWithValue("@TelefonoNotificar", TelefonoNotificar)
        Command.Parameters.AddWithValue("@CelularNotificar", CelularNotificar)
        Command.Parameters.AddWithValue("@Almacen", Almacen)
        Command.Parameters.AddWithValue("@Plaza", Plaza)
        Command.Parameters.AddWithValue("@TipoEmpleado", TipoEmpleado)
        ' The label is @PorcentajeComision while the argument is PorcComision. AddWithValue infers
        ' a decimal OleDb type from the Decimal argument.
        Command.Parameters.AddWithValue("@PorcentajeComision", PorcComision)
        Command.Parameters.AddWithValue("@FechaIngreso", FechaIngreso)
        Command.Parameters.AddWithValue("@Horario", Horario)
        Command.Parameters.AddWithValue("@Activo", Activo)
        Command.Parameters.AddWithValue("@FechaBaja", FechaBaja)
        Command.Parameters.AddWithValue("@MotivoBaja", MotivoBaja)
        Command.Parameters.AddWithValue("@Perfil", Perfil)
        ' There is no Try block, so an exception from AbrirConexion or ExecuteReader propagates to
        ' the caller and no reader is returned.
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function RegrabarDatosEmpleado(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer, ByVal Nombre As String, ByVal ApellidoPaterno As Object, ByVal ApellidoMaterno As Object, ByVal Calle As String, ByVal NoExterior As Object, ByVal NoInterior As Object, ByVal Pais As String, ByVal Estado As String, ByVal Municipio As String, ByVal Colonia As String, ByVal CodigoPostal As Object, ByVal Telefono As Object, ByVal Celular As Object, ByVal email1 As Object, ByVal RFC As Object, ByVal CURP As Object, ByVal NSS As Object, ByVal Licencia As Object, ByVal VigenciaLicencia As Object, ByVal FactorRH As Object, ByVal NotificarA As Object, ByVal TelefonoNotificar As Object, ByVal CelularNotificar As Object, ByVal Almacen As Integer, ByVal Plaza As Integer, ByVal TipoEmpleado As Integer, ByVal PorcComision As Decimal, ByVal FechaIngreso As Object, ByVal Horario As Integer, ByVal Activo As Boolean, ByVal FechaBaja As Object, ByVal MotivoBaja As Object, ByVal Perfil As Object) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_RegrabarEmpleado")
        ' Every value after @Empleado passes through a helper. CodigoPostal, NSS, Almacen, Plaza,
        ' TipoEmpleado, PorcComision, Horario, Activo and MotivoBaja use the N variant, and the
        ' rest, including both dates, use the A variant.
        Command.Parameters.AddWithValue("@Empleado", Empleado)
        Command.Parameters.AddWithValue("@Nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        Command.Parameters.AddWithValue("@ApellidoPaterno", oProcGenerales.ValidaNulosCampoA(ApellidoPaterno, True))
        Command.Parameters.AddWithValue("@ApellidoMaterno", oProcGenerales.ValidaNulosCampoA(ApellidoMaterno, True))
        Command.Parameters.AddWithValue("@Calle", oProcGenerales.ValidaNulosCampoA(Calle, True))
        Command.Parameters.AddWithValue("@NoExterior", oProcGenerales.ValidaNulosCampoA(NoExterior, True))
        Command.Parameters.AddWithValue("@NoInterior", oProcGenerales.ValidaNulosCampoA(NoInterior, True))
        Command.Parameters.AddWithValue("@Pais", oProcGenerales.ValidaNulosCampoA(Pais, True))
        Command.Parameters.AddWithValue("@Estado", oProcGenerales.ValidaNulosCampoA(Estado, True))
        Command.Parameters.AddWithValue("@Municipio", oProcGenerales.ValidaNulosCampoA(Municipio, True))
        Command.Parameters.AddWithValue("@Colonia", oProcGenerales.ValidaNulosCampoA(Colonia, True))
        ' The second argument here is False, as it is for CURP and Activo; every other field in
        ' this method passes True.
        Command.Parameters.AddWithValue("@CodigoPostal", oProcGenerales.ValidaNulosCampoN(CodigoPostal, False))
        Command.Parameters.AddWithValue("@Telefono", oProcGenerales.ValidaNulosCampoA(Telefono, True))
        Command.Parameters.AddWithValue("@Celular", oProcGenerales.ValidaNulosCampoA(Celular, True))
        Command.Parameters.AddWithValue("@email1", oProcGenerales.ValidaNulosCampoA(email1, True))
        Command.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
        Command.Parameters.AddWithValue("@CURP", oProcGenerales.ValidaNulosCampoA(CURP, False))
        Command.Parameters.AddWithValue("@NSS", oProcGenerales.ValidaNulosCampoN(NSS, True))
        Command.Parameters.AddWithValue("@LICENCIA", oProcGenerales.ValidaNulosCampoA(Licencia, True))
        Command.Parameters.AddWithValue("@VigenciaLicencia", oProcGenerales.ValidaNulosCampoA(VigenciaLicencia, True))
        Command.Parameters.AddWithValue("@FactorRH", oProcGenerales.ValidaNulosCampoA(FactorRH, True))
        Command.Parameters.AddWithValue("@NotificarA", oProcGenerales.ValidaNulosCampoA(NotificarA, True))
        Command.Parameters.AddWithValue("@TelefonoNotificar", oProcGenerales.ValidaNulosCampoA(TelefonoNotificar, True))
        Command.Parameters.AddWithValue("@CelularNotificar", oProcGenerales.ValidaNulosCampoA(CelularNotificar, True))
        Command.Parameters.AddWithValue("@Almacen", oProcGenerales.ValidaNulosCampoN(Almacen, True))
        Command.Parameters.AddWithValue("@Plaza", oProcGenerales.ValidaNulosCampoN(Plaza, True))
        Command.Parameters.AddWithValue("@TipoEmpleado", oProcGenerales.ValidaNulosCampoN(TipoEmpleado, True))
        Command.Parameters.AddWithValue("@PorcentajeComision", oProcGenerales.ValidaNulosCampoN(PorcComision, True))
        Command.Parameters.AddWithValue("@FechaIngreso", oProcGenerales.ValidaNulosCampoA(FechaIngreso, True))
        Command.Parameters.AddWithValue("@Horario", oProcGenerales.ValidaNulosCampoN(Horario, True))
        ' Activo is a Boolean yet goes through the N helper with False, so whatever that helper
        ' returns for a Boolean is what @Activo carries.
        Command.Parameters.AddWithValue("@Activo", oProcGenerales.ValidaNulosCampoN(Activo, False))
        Command.Parameters.AddWithValue("@FechaBaja", oProcGenerales.ValidaNulosCampoA(FechaBaja, True))
        Command.Parameters.AddWithValue("@MotivoBaja", oProcGenerales.ValidaNulosCampoN(MotivoBaja, True))
        Command.Parameters.AddWithValue("@Perfil", oProcGenerales.ValidaNulosCampoA(Perfil, True))
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function RegrabarFotografia(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer, ByVal Fotografia As Object, ByVal ExtensionDeLaFoto As Object) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR

        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_RegrabarEmpleadoFotografia")
        Command.Parameters.AddWithValue("@Empleado", Empleado)
        Command.Parameters.AddWithValue("@Fotografia", Fotografia)
        Command.Parameters.AddWithValue("@ExtensionDeLaFoto", oProcGenerales.ValidaNulosCampoA(ExtensionDeLaFoto, True))
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Sends Bitacora unchanged to sp_RegrabarEmpleadoBitacora for the given Empleado, so its
    ''' runtime type alone decides the parameter type.
    ''' </summary>
    Public Function RegrabarBitacora(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer, ByVal Bitacora As Object) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR

        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_RegrabarEmpleadoBitacora")
        Command.Parameters.AddWithValue("@Empleado", Empleado)
        Command.Parameters.AddWithValue("@Bitacora", Bitacora)
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Sends only Empleado to sp_BorrarEmpleado. Any result the procedure selects is what the
    ''' returned reader exposes.
    ''' </summary>
    Public Function BorrarEmpleado(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR

        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_BorrarEmpleado")
        Command.Parameters.AddWithValue("@Empleado", Empleado)
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' An account row is addressed by the pair Empleado and Registro, and both pass through
    ''' ValidaNulosCampoN with True before becoming parameters.
    ''' </summary>
    Public Function BorrarCuentaFinanciera(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer, ByVal Registro As Integer) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_BorrarCuentaFinancieraEmpleado")
        Command.Parameters.AddWithValue("@Empleado", oProcGenerales.ValidaNulosCampoN(Empleado, True))
        Command.Parameters.AddWithValue("@Registro", oProcGenerales.ValidaNulosCampoN(Registro, True))
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Lists the accounts for one Empleado through sp_ConsultaCuentasFinancierasEmpleado, with the
    ''' key passed through the N helper.
    ''' </summary>
    Public Function ConsultaCuentasFinancieras(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_ConsultaCuentasFinancierasEmpleado")
        Command.Parameters.AddWithValue("@Empleado", oProcGenerales.ValidaNulosCampoN(Empleado, True))
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Narrows the same lookup to one Banco. Empleado goes through the N helper and Banco through
    ''' the A helper, in that parameter order.
    ''' </summary>
    Public Function ConsultaCuentasFinancierasXBanco(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer, ByVal Banco As String) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_ConsultaCuentasEmpleadoXBanco")
        Command.Parameters.AddWithValue("@Empleado", oProcGenerales.ValidaNulosCampoN(Empleado, True))
        Command.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoA(Banco, True))
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Sends Empleado, Banco, RFC and Cuenta in that order to sp_GrabarCuentaFinancieraEmpleado.
    ''' The three text values go through ValidaNulosCampoA with True.
    ''' </summary>
    Public Function GrabarCuentaFinanciera(ByVal BDD As String, ByVal SVR As String, ByVal Empleado As Integer, ByVal Banco As String, ByVal RFC As Object, ByVal Cuenta As String) As OleDbDataReader
        Dim Connection As New OleDbConnection()
        Dim Command As New OleDbCommand()
        Connection = Nothing
        Command = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Connection)
        PrepararComandoPA(Connection, Command, "sp_GrabarCuentaFinancieraEmpleado")
        Command.Parameters.AddWithValue("@Empleado", oProcGenerales.ValidaNulosCampoN(Empleado, True))
        Command.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoA(Banco, True))
        Command.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
        Command.Parameters.AddWithValue("@Cuenta", oProcGenerales.ValidaNulosCampoA(Cuenta, True))
        Call AbrirConexion(Connection)
        Return Command.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
