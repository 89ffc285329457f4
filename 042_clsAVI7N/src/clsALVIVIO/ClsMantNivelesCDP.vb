' Wraps OLE DB stored procedures that delete, add and rename codes at six numbered levels, and
' that read the data of one level code or a page of levels. Every method first stores its database
' and server arguments in the shared gBDD and gSVR, and only then calls PrepararConexion, so the
' prepared connection follows those two values. The write methods go through PrepararComandoPA,
' AbrirConexion and EjecutarLector and hand the caller an OleDbDataReader. The read methods take
' only the prepared connection string into a new connection, which the DataAdapter opens and
' closes during Fill, and return a DataSet.
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantNivelesCDP
#Region "Modificar"
    ''' <summary>
    ''' Runs sp_BorrarCodigoDeNivelSegunTabla for Codigo within the given table and structure.
    ''' Unlike the GrabarNivel and RegrabarNivel methods, the three values reach the parameters as
    ''' given, without oProcGenerales.ValidaNulosCampoA. Because Tabla is an Object, AddWithValue
    ''' takes the parameter's type from whatever runtime value arrives.
    ''' </summary>
    Public Function BorrarNivel(ByVal BDD As String, ByVal SVR As String, ByVal Tabla As Object, ByVal Estructura As Integer, ByVal Codigo As String) As OleDbDataReader
        ' These globals must be assigned before PrepararConexion runs. Every method in the class
        ' keeps that order.
        gBDD = BDD
        gSVR = SVR
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_BorrarCodigoDeNivelSegunTabla") 'Borra Nivelcdp
        ' The OLE DB provider binds stored procedure parameters by position, not by name. The
        ' order of these Add calls must match the order in which the procedure declares its
        ' parameters, here and in every method below.
        cmdBD.Parameters.AddWithValue("@Tabla", Tabla)
        cmdBD.Parameters.AddWithValue("@Estructura", Estructura)
        cmdBD.Parameters.AddWithValue("@Codigo", Codigo)
        AbrirConexion(cnxBD)
        ' The connection opened above stays open while the returned reader is in use; the caller's
        ' closing of the reader closes it too.
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    ''' <summary>
    ''' Adds a code and its description under structure IdEstructura through sp_GrabarNivel1.
    ''' GrabarNivel2 to GrabarNivel6 repeat the same steps, each with its own procedure, so a change
    ''' to one usually belongs in all six.
    ''' </summary>
    Public Function GrabarNivel1(ByVal BDD As String, ByVal SVR As String, ByVal IdEstructura As Integer, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader  'Agrega un Codigo a un Nivel1
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_GrabarNivel1") 'Agrega un CodigoDeNivel1
        ' Each value, including the integer IdEstructura, passes through ValidaNulosCampoA with
        ' True before binding. The procedure receives whatever that helper returns rather than the
        ' raw argument.
        cmdBD.Parameters.AddWithValue("@IdEstructura", oProcGenerales.ValidaNulosCampoA(IdEstructura, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        ' The caller gets whatever sp_GrabarNivel1 returns only through this reader, so it must
        ' read it before closing.
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    Public Function GrabarNivel2(ByVal BDD As String, ByVal SVR As String, ByVal IdEstructura As Integer, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader  'Agrega un Codigo a un Nivel2
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_GrabarNivel2") 'Agrega un CodigoDeNivel2
        cmdBD.Parameters.AddWithValue("@IdEstructura", oProcGenerales.ValidaNulosCampoA(IdEstructura, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    Public Function GrabarNivel3(ByVal BDD As String, ByVal SVR As String, ByVal IdEstructura As Integer, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader  'Agrega Codigo a un Nivel3
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_GrabarNivel3") 'Agrega un CodigoDeNivel3
        cmdBD.Parameters.AddWithValue("@IdEstructura", oProcGenerales.ValidaNulosCampoA(IdEstructura, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    Public Function GrabarNivel4(ByVal BDD As String, ByVal SVR As String, ByVal IdEstructura As Integer, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader  'Agrega Codigo a un Nivel4
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_GrabarNivel4") 'Agrega un CodigoDeNivel4
        cmdBD.Parameters.AddWithValue("@IdEstructura", oProcGenerales.ValidaNulosCampoA(IdEstructura, True))
        ' Position, not the spelling of the name, decides which procedure parameter receives this
        ' value.
        cmdBD.Parameters.AddWithValue("@COdigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    Public Function GrabarNivel5(ByVal BDD As String, ByVal SVR As String, ByVal IdEstructura As Integer, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader  'Agrega Codigo a un Nivel5
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_GrabarNivel5") 'Agrega un CodigoDeNivel5
        cmdBD.Parameters.AddWithValue("@IdEstructura", oProcGenerales.ValidaNulosCampoA(IdEstructura, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    ''' <summary>
    ''' Highest of the six add methods. It binds IdEstructura, Codigo and Descripcion in the same
    ''' positions as GrabarNivel1.
    ''' </summary>
    Public Function GrabarNivel6(ByVal BDD As String, ByVal SVR As String, ByVal IdEstructura As Integer, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader  'Agrega Codigo a un Nivel6
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_GrabarNivel6") 'Agrega un CodigoDeNivel6
        cmdBD.Parameters.AddWithValue("@IdEstructura", oProcGenerales.ValidaNulosCampoA(IdEstructura, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    ''' <summary>
    ''' Updates the description of an existing code through sp_RegrabarNivel1. Unlike GrabarNivel1,
    ''' it identifies where the code lives by Tabla rather than by IdEstructura. RegrabarNivel2 to
    ''' RegrabarNivel6 follow the same steps, each with its own procedure.
    ''' </summary>
    Public Function RegrabarNivel1(ByVal BDD As String, ByVal SVR As String, ByVal Tabla As String, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader   'Actualiza la Descripcion de Codigo de Nivel1
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_RegrabarNivel1") 'Actualiza la Descripcion de CodigoDeNivel1
        ' Tabla, Codigo and Descripcion all go through ValidaNulosCampoA with True, the same
        ' treatment the add methods give their values.
        cmdBD.Parameters.AddWithValue("@Tabla", oProcGenerales.ValidaNulosCampoA(Tabla, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    Public Function RegrabarNivel2(ByVal BDD As String, ByVal SVR As String, ByVal Tabla As String, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader    'Actualiza la Descripcion de Codigo de Nivel2
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_RegrabarNivel2") 'Actualiza la Descripcion de CodigoDeNivel2
        cmdBD.Parameters.AddWithValue("@Tabla", oProcGenerales.ValidaNulosCampoA(Tabla, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    Public Function RegrabarNivel3(ByVal BDD As String, ByVal SVR As String, ByVal Tabla As String, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader    'Actualiza la Descripcion de Codigo de Nivel3
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_RegrabarNivel3") 'Actualiza la Descripcion de CodigoDeNivel3
        cmdBD.Parameters.AddWithValue("@Tabla", oProcGenerales.ValidaNulosCampoA(Tabla, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    Public Function RegrabarNivel4(ByVal BDD As String, ByVal SVR As String, ByVal Tabla As String, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader    'Actualiza la Descripcion de Codigo de Nivel4
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_RegrabarNivel4") 'Actualiza la Descripcion de CodigoDeNivel4
        cmdBD.Parameters.AddWithValue("@Tabla", oProcGenerales.ValidaNulosCampoA(Tabla, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    Public Function RegrabarNivel5(ByVal BDD As String, ByVal SVR As String, ByVal Tabla As String, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader    'Actualiza la Descripcion de Codigo de Nivel5
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_RegrabarNivel5") 'Actualiza la Descripcion de CodigoDeNivel5
        cmdBD.Parameters.AddWithValue("@Tabla", oProcGenerales.ValidaNulosCampoA(Tabla, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function
    ''' <summary>
    ''' Last of the six rename methods. Its three parameters bind in the same positions as in
    ''' RegrabarNivel1.
    ''' </summary>
    Public Function RegrabarNivel6(ByVal BDD As String, ByVal SVR As String, ByVal Tabla As String, ByVal Codigo As String, ByVal Descripcion As Object) As OleDbDataReader    'Actualiza la Descripcion de Codigo de Nivel6
        Dim cnxBD As New OleDbConnection
        Dim cmdBD As New OleDbCommand
        cnxBD = Nothing
        cmdBD = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        PrepararComandoPA(cnxBD, cmdBD, "sp_RegrabarNivel6") 'Actualiza la Descripcion de CodigoDeNivel6
        cmdBD.Parameters.AddWithValue("@Tabla", oProcGenerales.ValidaNulosCampoA(Tabla, True))
        cmdBD.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmdBD.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        AbrirConexion(cnxBD)
        Return EjecutarLector(cnxBD, cmdBD)
    End Function

#End Region
#Region "Consultar"
    ''' <summary>
    ''' Returns the data of one level code in a DataSet whose table is named Registro. The table is
    ''' filled from sp_DatosNivelSegunTabla with Tabla, Estructura and Codigo passed unchanged.
    ''' </summary>
    Public Function DSInformacionNivel(ByVal BDD As String, ByVal SVR As String, ByVal Tabla As String, ByVal Estructura As Integer, ByVal Codigo As Object) As DataSet
        Dim ds As New DataSet
        Dim cnxBD As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        ' cnxBD itself is never opened here. Only its prepared ConnectionString is reused, in a
        ' new connection that the Using block disposes even if Fill throws.
        PrepararConexion(cnxBD)
        Using connection As New OleDbConnection(cnxBD.ConnectionString)
            'Un adaptador de datos se usa como un puente entre un DataSet y una 
            'fuente de datos para recuperar y guardar datos
            Dim adapter As New OleDbDataAdapter
            ' ===================================================
            ' Definir el SQLCommand
            ' ===================================================
            Dim command As New OleDbCommand
            command.Connection = connection
            command.CommandType = CommandType.StoredProcedure
            ' Sixty seconds, twice the OleDbCommand default of 30. PaginarNiveles leaves its
            ' command at the default.
            command.CommandTimeout = 60
            command.CommandText = "sp_DatosNivelSegunTabla"
            command.Parameters.AddWithValue("@Tabla", Tabla)
            command.Parameters.AddWithValue("@Estructura", Estructura)
            command.Parameters.AddWithValue("@Codigo", Codigo)
            'Asignamos la Instruccion al Dataadapter 
            adapter.SelectCommand = command
            'Volvamos a llenar ----------------------------------
            adapter.Fill(ds, "Registro")
        End Using
        ' Fill found the connection closed, so it opened and closed it by itself, and the DataSet
        ' returned is already loaded and detached from the database. If the procedure returns no
        ' result set, no Registro table is added.
        Return ds
    End Function
    ''' <summary>
    ''' Fetches one page of level rows from sp_PaginarNivelCDP into table Registros and reports the
    ''' total page count through the ByRef PageCount. The server argument comes first and the
    ''' database second, the reverse of the other methods in this class.
    ''' </summary>
    Public Function PaginarNiveles(ByVal SRV As String, ByVal BDD As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Tabla As String, ByVal NivelN As Object, ByVal NivelX As Object) As DataSet
        Dim ds As New DataSet
        Dim cnxBD As New OleDbConnection
        ' Defaults used when the caller passes a non-numeric page or size: page 1 of 50 rows.
        Dim fPageNumber As Integer = 1
        Dim fPageSize As Integer = 50
        If IsNumeric(PageNumber) Then
            ' IsNumeric protects the default only from non-numeric input. TryParse overwrites it
            ' with 0 whenever integer parsing fails; for example, PageNumber "2.5" is numeric,
            ' TryParse rejects it, and fPageNumber ends as 0, which is sent to the procedure as
            ' is. The same holds for fPageSize below.
            Integer.TryParse(PageNumber, fPageNumber)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, fPageSize)
        End If
        gSVR = SRV
        gBDD = BDD
        PrepararConexion(cnxBD)
        Using connection As New OleDbConnection(cnxBD.ConnectionString)
            'Un adaptador de datos se usa como un puente entre un DataSet y una 
            'fuente de datos para recuperar y guardar datos
            Dim adapter As New OleDbDataAdapter
            ' ===================================================
            ' Definir el SQLCommand
            ' ===================================================
            Dim cmd As New OleDbCommand
            cmd.Connection = connection
            cmd.CommandType = CommandType.StoredProcedure
            ' No CommandTimeout is set, so this command waits the default 30 seconds.
            cmd.CommandText = "sp_PaginarNivelCDP"
            'Parametros de PAGINACION
            cmd.Parameters.AddWithValue("@PageSize", fPageSize)
            cmd.Parameters.AddWithValue("@PageNum", fPageNumber)
            ' The incoming PageCount only fixes the parameter's type as Integer. With the Output
            ' direction, the value the procedure sets arrives back in this parameter.
            cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmd.Parameters.AddWithValue("@Tabla", Tabla)
            cmd.Parameters.AddWithValue("@NivelN", NivelN)
            cmd.Parameters.AddWithValue("@NivelX", NivelX)

            'Asignamos la Instruccion al Dataadapter 
            adapter.SelectCommand = cmd
            'Volvamos a llenar ----------------------------------
            adapter.Fill(ds, "Registros")

            ' Output parameters are populated only once the result set's reader is closed, which
            ' Fill does before returning, so this read must stay after Fill. The value is
            ' converted implicitly to Integer.
            PageCount = adapter.SelectCommand.Parameters("@PageCount").Value

        End Using
        ' The DataSet holds only the requested page. The total for paging comes back separately in
        ' PageCount.
        Return ds
    End Function
#End Region

End Class
End Namespace
