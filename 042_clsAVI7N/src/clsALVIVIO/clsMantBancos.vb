' Wraps the bank stored procedures. Every public method copies its database and server arguments
' into the shared gBDD and gSVR values, then calls PrepararConexion, PrepararComandoPA with a
' procedure name and AbrirConexion, in that order, before running the command. Parameters, when
' there are any, are added between PrepararComandoPA and AbrirConexion. Each method returns an
' OleDbDataReader, even the writes and the delete. All except ConsultaDatosBanco execute with
' CloseConnection.
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantBancos

    ''' <summary>
    ''' Sends no parameters, so the rows depend only on sp_BancosPorNumero. ConsultaBancosPorNombre
    ''' and ConsultaEmisorDeNotasDeCredito follow the same shape and differ only in the procedure
    ''' name.
    ''' </summary>
    Public Function ConsultaBancosPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CONi As New System.Data.OleDb.OleDbConnection
        Dim COMi As New System.Data.OleDb.OleDbCommand
        ' The objects built by New are dropped here. From this point CONi and COMi hold whatever
        ' PrepararConexion and PrepararComandoPA leave in them, so neither variable is touched
        ' before those calls.
        CONi = Nothing
        COMi = Nothing

        ' gBDD and gSVR are shared and never reset here, so they keep the last database and server
        ' passed to any method. Every method assigns them ahead of PrepararConexion.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONi)
        PrepararComandoPA(CONi, COMi, "sp_BancosPorNumero")
        AbrirConexion(CONi)
        ' CONi stays open behind the returned reader and closes when the reader closes, so the
        ' caller owns the reader and must close it.
        Return COMi.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaBancosPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CONi As New System.Data.OleDb.OleDbConnection
        Dim COMi As New System.Data.OleDb.OleDbCommand
        CONi = Nothing
        COMi = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONi)
        PrepararComandoPA(CONi, COMi, "sp_BancosPorNombre")
        AbrirConexion(CONi)
        Return COMi.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaDatosBanco(ByVal BDD As String, ByVal SVR As String, ByVal Banco As String) As OleDbDataReader
        Dim CONi As New System.Data.OleDb.OleDbConnection
        Dim COMi As New System.Data.OleDb.OleDbCommand
        CONi = Nothing
        COMi = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONi)
        PrepararComandoPA(CONi, COMi, "sp_DatosBanco")
        ' Banco goes in as a String here, whereas GrabarDatosBanco, RegrabarDatosBanco and
        ' BorrarDatosBanco pass it as an Integer. AddWithValue infers the parameter type from that
        ' runtime value.
        COMi.Parameters.AddWithValue("@Banco", Banco)
        AbrirConexion(CONi)
        ' Unlike its siblings, this method hands both connection and command to EjecutarLector.
        ' How the reader and connection are released depends on that helper rather than on an
        ' explicit CloseConnection here.
        Return EjecutarLector(CONi, COMi)
    End Function

    Public Function ConsultaEmisorDeNotasDeCredito(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CONi As New System.Data.OleDb.OleDbConnection
        Dim COMi As New System.Data.OleDb.OleDbCommand
        CONi = Nothing
        COMi = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONi)
        PrepararComandoPA(CONi, COMi, "sp_EmisorDeNotasDeCredito")
        AbrirConexion(CONi)
        Return COMi.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' The Object-typed arguments let a caller pass DBNull.Value for empty optional fields.
    ''' AddWithValue takes each parameter's type from the value it receives. The returned reader
    ''' holds whatever sp_GrabarBanco selects, possibly no rows, and must still be closed to release
    ''' the connection.
    ''' </summary>
    Public Function GrabarDatosBanco(ByVal BDD As String, ByVal SVR As String, ByVal Banco As Integer, ByVal Descripcion As String, _
    ByVal RequiereValidacionLocal As Integer, ByVal Direccion As Object, ByVal Telefono1 As Object, ByVal ExtensionTelefono1 As Integer, ByVal Telefono2 As Object, _
    ByVal ExtensionTelefono2 As Integer, ByVal Telefono3 As Object, ByVal ExtensionTelefono3 As Integer, ByVal Fax As Object, ByVal Contacto1 As Object, _
    ByVal Contacto2 As Object, ByVal Contacto3 As Object, ByVal Contacto4 As Object, ByVal CorreoElectronico As Object, ByVal PaginaWEB As Object, _
    ByVal UsuarioAGrabar As Object, ByVal FechaDeActualizacion As Object) As OleDbDataReader

        Dim CONi As New System.Data.OleDb.OleDbConnection
        Dim COMi As New System.Data.OleDb.OleDbCommand
        CONi = Nothing
        COMi = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONi)
        PrepararComandoPA(CONi, COMi, "sp_GrabarBanco")
        ' OLE DB binds these parameters by position rather than by name. This sequence of nineteen
        ' must therefore match the order the procedure declares, and the names only label them.
        COMi.Parameters.AddWithValue("@Banco", Banco)
        COMi.Parameters.AddWithValue("@Descripcion", Descripcion)
        COMi.Parameters.AddWithValue("@RequiereValidacionLocal", RequiereValidacionLocal)
        COMi.Parameters.AddWithValue("@Direccion", Direccion)
        COMi.Parameters.AddWithValue("@Telefono1", Telefono1)
        COMi.Parameters.AddWithValue("@ExtensionTelefono1", ExtensionTelefono1)
        COMi.Parameters.AddWithValue("@Telefono2", Telefono2)
        COMi.Parameters.AddWithValue("@ExtensionTelefono2", ExtensionTelefono2)
        COMi.Parameters.AddWithValue("@Telefono3", Telefono3)
        COMi.Parameters.AddWithValue("@ExtensionTelefono3", ExtensionTelefono3)
        COMi.Parameters.AddWithValue("@Fax", Fax)
        COMi.Parameters.AddWithValue("@Contacto1", Contacto1)
        COMi.Parameters.AddWithValue("@Contacto2", Contacto2)
        COMi.Parameters.AddWithValue("@Contacto3", Contacto3)
        COMi.Parameters.AddWithValue("@Contacto4", Contacto4)
        COMi.Parameters.AddWithValue("@CorreoElectronico", CorreoElectronico)
        COMi.Parameters.AddWithValue("@PaginaWeb", PaginaWEB)
        COMi.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        COMi.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CONi)
        ' Executing only when the reader is created means any error raised by the procedure
        ' surfaces from this call, after the connection has already been opened.
        Return COMi.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Takes the same arguments and builds the same parameter order as GrabarDatosBanco; only the
    ''' procedure changes, to sp_RegrabarBanco. A change to one list has to be mirrored in the other
    ''' to keep the positional binding aligned.
    ''' </summary>
    Public Function RegrabarDatosBanco(ByVal BDD As String, ByVal SVR As String, ByVal Banco As Integer, ByVal Descripcion As String, _
    ByVal RequiereValidacionLocal As Integer, ByVal Direccion As Object, ByVal Telefono1 As Object, ByVal ExtensionTelefono1 As Integer, ByVal Telefono2 As Object, _
    ByVal ExtensionTelefono2 As Integer, ByVal Telefono3 As Object, ByVal ExtensionTelefono3 As Integer, ByVal Fax As Object, ByVal Contacto1 As Object, _
    ByVal Contacto2 As Object, ByVal Contacto3 As Object, ByVal Contacto4 As Object, ByVal CorreoElectronico As Object, ByVal PaginaWEB As Object, _
    ByVal UsuarioAGrabar As Object, ByVal FechaDeActualizacion As Object) As OleDbDataReader

        Dim CONi As New System.Data.OleDb.OleDbConnection
        Dim COMi As New System.Data.OleDb.OleDbCommand
        CONi = Nothing
        COMi = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONi)
        PrepararComandoPA(CONi, COMi, "sp_RegrabarBanco")
        ' Same positional rule as in GrabarDatosBanco: reordering these lines changes which value
        ' the procedure receives for each parameter.
        COMi.Parameters.AddWithValue("@Banco", Banco)
        COMi.Parameters.AddWithValue("@Descripcion", Descripcion)
        COMi.Parameters.AddWithValue("@RequiereValidacionLocal", RequiereValidacionLocal)
        COMi.Parameters.AddWithValue("@Direccion", Direccion)
        COMi.Parameters.AddWithValue("@Telefono1", Telefono1)
        COMi.Parameters.AddWithValue("@ExtensionTelefono1", ExtensionTelefono1)
        COMi.Parameters.AddWithValue("@Telefono2", Telefono2)
        COMi.Parameters.AddWithValue("@ExtensionTelefono2", ExtensionTelefono2)
        COMi.Parameters.AddWithValue("@Telefono3", Telefono3)
        COMi.Parameters.AddWithValue("@ExtensionTelefono3", ExtensionTelefono3)
        COMi.Parameters.AddWithValue("@Fax", Fax)
        COMi.Parameters.AddWithValue("@Contacto1", Contacto1)
        COMi.Parameters.AddWithValue("@Contacto2", Contacto2)
        COMi.Parameters.AddWithValue("@Contacto3", Contacto3)
        COMi.Parameters.AddWithValue("@Contacto4", Contacto4)
        COMi.Parameters.AddWithValue("@CorreoElectronico", CorreoElectronico)
        COMi.Parameters.AddWithValue("@PaginaWeb", PaginaWEB)
        COMi.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        COMi.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CONi)
        Return COMi.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Even for a delete the caller gets a reader back and must close it, because CloseConnection
    ''' ties the connection's lifetime to that reader.
    ''' </summary>
    Public Function BorrarDatosBanco(ByVal BDD As String, ByVal SVR As String, ByVal Banco As Integer) As OleDbDataReader
        Dim CONi As New System.Data.OleDb.OleDbConnection
        Dim COMi As New System.Data.OleDb.OleDbCommand
        CONi = Nothing
        COMi = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONi)
        PrepararComandoPA(CONi, COMi, "sp_BorrarBanco")
        COMi.Parameters.AddWithValue("@Banco", Banco)
        AbrirConexion(CONi)
        Return COMi.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
