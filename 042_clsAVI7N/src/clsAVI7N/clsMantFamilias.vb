' Wraps the product family catalogue stored procedures: two full listings, lookups within a
' department by number or description, and insert, update and delete calls. All but one method set
' gSVR and gBDD, build the command through PrepararConexion and PrepararComandoPA, and return an
' open reader. That reader keeps the connection open until the caller closes it.
' ConsultaFamiliasPorDepartamentoDS instead opens its own connection from clsConexion.ConexionAVI
' and fills a disconnected DataSet. It disposes that connection before returning, so its result
' stays usable afterwards.
Imports System.Data.OleDb
Imports clsProcGenerales
Namespace clsAVI7N
Public Class clsMantFamilias
    'Consulta las familias del catalgo
    Public Function ConsultaFamiliasPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader

        ' Neither listing query binds parameters, so the procedure's full result comes back. This
        ' method and ConsultaFamiliasPorNombre differ only in the procedure they name.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        ' Here gSVR is set before gBDD. These are simple assignments, so their order has no effect
        ' as long as both happen before PrepararConexion.
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_FamiliasPorNumero")

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    'Consulta las familias por nombre 
    Public Function ConsultaFamiliasPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_FamiliasPorNombre")

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Runs sp_FamiliasPorDepartamentoA with the same single argument as
    ''' ConsultaFamiliasPorDepartamentoA, so for the same data both return the same rows.
    ''' Departamento is a Long, which AddWithValue sends as a 64-bit integer.
    ''' </summary>
    Public Function ConsultaFamiliasPorDepartamento(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Long) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_FamiliasPorDepartamentoA")

        ComandoBDD.Parameters.AddWithValue("@Departamento", Departamento)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function ConsultaFamiliasPorDepartamentoA(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Long) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_FamiliasPorDepartamentoA")

        ComandoBDD.Parameters.AddWithValue("@Departamento", Departamento)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    'Cargar combo
    Public Function ConsultaFamiliasPorDepartamentoDS(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Long) As DataSet

        ' Set first, as in the reader-returning methods. The connection string, however, comes
        ' from ConexionAVI rather than from PrepararConexion.
        gSVR = SVR
        gBDD = BDD

        Dim DS As New DataSet
        Dim Cnx As New clsConexion

        ' Using disposes, and so closes, the connection at End Using even if Fill throws.
        Using ConexionBDD As New OleDb.OleDbConnection(Cnx.ConexionAVI)
            Dim Comando As New OleDb.OleDbCommand
            Dim Da As New OleDb.OleDbDataAdapter

            Comando.Connection = ConexionBDD
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandText = "sp_FamiliasPorDepartamentoA"
            Comando.Parameters.AddWithValue("@Departamento", Departamento)
            Da.SelectCommand = Comando
            ' Fill opens the closed connection itself, copies every row into a table named
            ' Familias and closes the connection again. With no matching families, the table is
            ' still created with zero rows, so a combo bound to it is simply empty.
            Da.Fill(DS, "Familias")

        End Using

        ' The returned rows are in-memory copies. They do not reflect database changes made after
        ' Fill.
        Return DS

    End Function

    'Consulta datos de un registro
    Public Function ConsultaDatosFamilia(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Integer, ByVal Familia As Integer) As OleDb.OleDbDataReader

        ' A family is looked up by the pair Departamento and Familia, sent in that order. The
        ' family number is never sent without its department.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_DatosFamilias")

        ComandoBDD.Parameters.AddWithValue("@Departamento", Departamento)
        ComandoBDD.Parameters.AddWithValue("@Familia", Familia)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Looks up by description text instead of number. The text is sent exactly as given, with no
    ''' trimming or case change here.
    ''' </summary>
    Public Function ConsultaDatosFamiliaDescripcion(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Integer, ByVal FamiliaDescripcion As String) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_DatosFamiliasDescripcion")

        ComandoBDD.Parameters.AddWithValue("@Departamento", Departamento)
        ComandoBDD.Parameters.AddWithValue("@FamiliaDescripcion", FamiliaDescripcion)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function GrabarDatosFamilia(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Integer, ByVal Descripcion As String, ByVal Observaciones As Object, ByVal UsuarioAGrabar As String, ByVal FechaDeAcualizacion As String) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_GrabarDatosFamilia")

        ComandoBDD.Parameters.AddWithValue("@Departamento", Departamento)
        ComandoBDD.Parameters.AddWithValue("@Descripcion", Descripcion)
        ComandoBDD.Parameters.AddWithValue("@Observaciones", Observaciones)
        ComandoBDD.Parameters.AddWithValue("@Actualizo", UsuarioAGrabar)
        ComandoBDD.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeAcualizacion)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    'Regraba datos de un registro
    Public Function RegrabarDatosFamilia(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Integer, ByVal Familia As Integer, ByVal Descripcion As String, ByVal Observaciones As Object, ByVal UsuarioAGrabar As String, ByVal FechaDeAcualizacion As String) As OleDb.OleDbDataReader

        ' Unlike GrabarDatosFamilia, this sends Familia as the second value and names the user
        ' parameter @ActualizadoPor. Because binding is positional, keeping this six-value order
        ' matters more than the names.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_RegrabarFamilias")

        ComandoBDD.Parameters.AddWithValue("@Departamento", Departamento)
        ComandoBDD.Parameters.AddWithValue("@Familia", Familia)
        ComandoBDD.Parameters.AddWithValue("@Descripcion", Descripcion)
        ComandoBDD.Parameters.AddWithValue("@Observaciones", Observaciones)
        ComandoBDD.Parameters.AddWithValue("@ActualizadoPor", UsuarioAGrabar)
        ComandoBDD.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeAcualizacion)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    'Borra un registro
    Public Function BorrarFamilias(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Integer, ByVal Familia As Integer) As OleDb.OleDbDataReader

        ' Deletion sends only the department and family pair. Anything the procedure selects
        ' reaches the caller through the returned reader.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_BorrarFamilia")
        ComandoBDD.Parameters.AddWithValue("@Departamento", Departamento)
        ComandoBDD.Parameters.AddWithValue("@Familia", Familia)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

End Class
End Namespace
