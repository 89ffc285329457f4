' Wraps the stored procedures that list, read, save, re-save and delete general percentage
' entries, each keyed by a Lista number. Each method copies BDD and SVR into the shared gBDD and
' gSVR, then calls PrepararConexion and PrepararComandoPA with the procedure name. It then adds
' parameters and opens with AbrirConexion. Finally it hands both the connection and the command to
' EjecutarLector, whose result is returned to the caller as the reader. How long the connection
' lives after that is decided inside EjecutarLector, not in this class.
Namespace clsALVIVIO
Public Class clsMantPorcGenerales

    ''' <summary>
    ''' Lists the entries through sp_PorcGeneralesPorNumero with no parameters;
    ''' ConsultaPorcGeneralesPorDescripcion differs only in the procedure it names.
    ''' </summary>
    Public Function ConsultaPorcGeneralesPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        ' Both locals are Nothing after this, so the command used below exists only once
        ' PrepararComandoPA has assigned it.
        cmmAuxiliar = Nothing

        ' gBDD and gSVR are shared and are assigned before PrepararConexion, which is passed only
        ' the connection; a later call with other values replaces them.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_PorcGeneralesPorNumero")
        AbrirConexion(cnnConsulta)

        ' EjecutarLector receives the opened connection along with the command, and the reader it
        ' returns goes straight to the caller.
        Return EjecutarLector(cnnConsulta, cmmAuxiliar)

    End Function


    Public Function ConsultaPorcGeneralesPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_PorcGeneralesPorDescripcion")
        AbrirConexion(cnnConsulta)

        Return EjecutarLector(cnnConsulta, cmmAuxiliar)

    End Function

    Public Function ConsultaDatosPorcGenerales(ByVal BDD As String, ByVal SVR As String, ByVal Lista As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_DatosPorcGenerales")
        ' Lista picks the one entry that sp_DatosPorcGenerales returns; the same key drives
        ' RegrabarPorcGenerales and BorrarDatosPorcGenerales.
        cmmAuxiliar.Parameters.AddWithValue("@Lista", Lista)
        AbrirConexion(cnnConsulta)

        Return EjecutarLector(cnnConsulta, cmmAuxiliar)

    End Function


    ''' <summary>
    ''' Descripcion, Signo, UsuarioAGrabar and FechaDeActualizacion are typed Object, so a caller
    ''' can pass DBNull.Value; ADO.NET does not send a parameter whose value is Nothing as SQL NULL.
    ''' </summary>
    Public Function GrabarPorcGenerales(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As Object, ByVal Porcentaje As Decimal, ByVal Signo As Object, ByVal OpcionDePrecio As Boolean, ByVal CantidadDeProducto As Decimal, ByVal UsuarioAGrabar As Object, ByVal FechaDeActualizacion As Object) As OleDb.OleDbDataReader
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_GrabarPorcGenerales")
        ' The OLE DB provider binds parameters by position, so these additions must stay in the
        ' order of the procedure's parameters; UsuarioAGrabar goes out as @Usuario.
        cmmAuxiliar.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmmAuxiliar.Parameters.AddWithValue("@Porcentaje", Porcentaje)
        cmmAuxiliar.Parameters.AddWithValue("@Signo", Signo)
        cmmAuxiliar.Parameters.AddWithValue("@OpcionDePrecio", OpcionDePrecio)
        cmmAuxiliar.Parameters.AddWithValue("@CantidadDeProducto", CantidadDeProducto)
        cmmAuxiliar.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmmAuxiliar.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(cnnConsulta)

        Return EjecutarLector(cnnConsulta, cmmAuxiliar)
    End Function


    ''' <summary>
    ''' Sends the same values as GrabarPorcGenerales, preceded by the Lista key of the entry to
    ''' rewrite.
    ''' </summary>
    Public Function RegrabarPorcGenerales(ByVal BDD As String, ByVal SVR As String, ByVal Lista As Integer, ByVal Descripcion As Object, ByVal Porcentaje As Decimal, ByVal Signo As Object, ByVal OpcionDePrecio As Boolean, ByVal CantidadDeProducto As Decimal, ByVal UsuarioAGrabar As Object, ByVal FechaDeActualizacion As Object) As OleDb.OleDbDataReader
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_RegrabarPorcGenerales")
        cmmAuxiliar.Parameters.AddWithValue("@Lista", Lista)
        cmmAuxiliar.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmmAuxiliar.Parameters.AddWithValue("@Porcentaje", Porcentaje)
        cmmAuxiliar.Parameters.AddWithValue("@Signo", Signo)
        cmmAuxiliar.Parameters.AddWithValue("@OpcionDePrecio", OpcionDePrecio)
        cmmAuxiliar.Parameters.AddWithValue("@CantidadDeProducto", CantidadDeProducto)
        cmmAuxiliar.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmmAuxiliar.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(cnnConsulta)

        Return EjecutarLector(cnnConsulta, cmmAuxiliar)
    End Function


    ''' <summary>
    ''' Deletes the entry with the given Lista and still returns EjecutarLector's reader, which the
    ''' caller receives like any query result.
    ''' </summary>
    Public Function BorrarDatosPorcGenerales(ByVal BDD As String, ByVal SVR As String, ByVal Lista As Integer) As OleDb.OleDbDataReader
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_BorrarPorcGenerales")
        cmmAuxiliar.Parameters.AddWithValue("@Lista", Lista)
        AbrirConexion(cnnConsulta)

        Return EjecutarLector(cnnConsulta, cmmAuxiliar)
    End Function

End Class
End Namespace
