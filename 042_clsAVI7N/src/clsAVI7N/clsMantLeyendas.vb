' Wraps the legend stored procedures. It can list legends, read one legend's data, and create or
' rewrite a legend with description, printer type, paper width, user and date. It can also update
' one line of a legend with bold and double-size flags, and delete a legend. Each reader-returning
' function sets the shared gBDD and gSVR fields, prepares the connection and command through the
' shared helpers, binds its arguments and opens the connection. It then runs ExecuteReader with
' CommandBehavior.CloseConnection, so closing the returned reader also closes its connection. The
' DataSet variant instead fills a disconnected table and releases its connection before returning.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Common

Namespace clsAVI7N
Public Class clsMantLeyendas


    ''' <summary>
    ''' Returns the reader from sp_LeyendasPorNombre. Because of CloseConnection, closing that
    ''' reader is what releases the connection.
    ''' </summary>
    Public Function ConsultaLeyendasPorNombre(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Long) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader

        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_LeyendasPorNombre")

        AbrirConexion(Conn)


        ' This calls ExecuteReader directly instead of going through EjecutarLector as
        ' clsMantKardex does.
        Consulta = ConsultaCom.ExecuteReader(CommandBehavior.CloseConnection)

        ConsultaLeyendasPorNombre = Consulta

    End Function


    ''' <summary>
    ''' Returns the same procedure's rows as a DataSet table named Leyendas, so the caller needs no
    ''' open connection afterwards.
    ''' </summary>
    Public Function ConsultaLeyendasPorNombreDS(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Long) As DataSet

        Dim DS As DataSet = New DataSet
        Dim ConexionBD As OleDbConnection = New OleDbConnection

        gSVR = SVR
        gBDD = BDD

        ' PrepararConexion is used here only for its connection string. ConexionBD itself is never
        ' opened; a fresh connection is built from that string inside the Using block.
        PrepararConexion(ConexionBD)

        Using ConexionLocal As OleDbConnection = New OleDbConnection(ConexionBD.ConnectionString)
            Dim DA As OleDbDataAdapter = New OleDbDataAdapter
            Dim Comando As OleDbCommand = New OleDbCommand

            ' This path does not go through PrepararComandoPA, so the command type is set
            ' explicitly here.
            Comando.Connection = ConexionLocal
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandText = "sp_LeyendasPorNombre"

            DA.SelectCommand = Comando
            ' Fill opens the closed connection itself and closes it again when done, and Using
            ' then disposes it. The returned DataSet therefore holds copies of the rows with no
            ' connection attached.
            DA.Fill(DS, "Leyendas")
        End Using

        Return DS

    End Function


    ''' <summary>
    ''' Returns the reader for one legend, selected by its number through sp_DatosLeyenda.
    ''' </summary>
    Public Function ConsultaDatosLeyendas(ByVal BDD As String, ByVal SVR As String, ByVal Leyenda As Int32) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader

        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_DatosLeyenda")

        ConsultaCom.Parameters.AddWithValue("@Leyenda", Leyenda)


        AbrirConexion(Conn)

        Consulta = ConsultaCom.ExecuteReader(CommandBehavior.CloseConnection)

        ConsultaDatosLeyendas = Consulta

    End Function

    Public Function GrabarLeyenda(ByVal BDD As String,
                                  ByVal SVR As String,
                                  ByVal Descripcion As Object,
                                  ByVal TipoDeImpresora As String,
                                  ByVal AnchoDePapel As Int32,
                                  ByVal UsuarioAGrabar As Object,
                                  ByVal FechaDeActualizacion As Object) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader


        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_GrabarLeyenda")

        ConsultaCom.Parameters.AddWithValue("@Descripcion", Descripcion)
        ConsultaCom.Parameters.AddWithValue("@TipoDeImpresora", TipoDeImpresora)
        ConsultaCom.Parameters.AddWithValue("@AnchoDePapel", AnchoDePapel)
        ' UsuarioAGrabar is bound under @Usuario. With OLE DB's positional binding, the order of
        ' these lines, not their names, is what has to match the procedure.
        ConsultaCom.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        ConsultaCom.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(Conn)

        Consulta = ConsultaCom.ExecuteReader(CommandBehavior.CloseConnection)

        GrabarLeyenda = Consulta

    End Function
    Public Function RegrabarLeyenda(ByVal BDD As String,
                                  ByVal SVR As String,
                                  ByVal Leyenda As Int32,
                                  ByVal Descripcion As Object,
                                  ByVal TipoDeImpresora As String,
                                  ByVal AnchoDePapel As Int32,
                                  ByVal UsuarioAGrabar As Object,
                                  ByVal FechaDeActualizacion As Object) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader


        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_RegrabarLeyenda")

        ConsultaCom.Parameters.AddWithValue("@Leyenda", Leyenda)
        ConsultaCom.Parameters.AddWithValue("@Descripcion", Descripcion)
        ConsultaCom.Parameters.AddWithValue("@TipoDeImpresora", TipoDeImpresora)
        ConsultaCom.Parameters.AddWithValue("@AnchoDePapel", AnchoDePapel)
        ConsultaCom.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        ConsultaCom.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(Conn)

        Consulta = ConsultaCom.ExecuteReader(CommandBehavior.CloseConnection)

        RegrabarLeyenda = Consulta

    End Function


    ''' <summary>
    ''' Updates one line of a legend, chosen by Leyenda and Renglon, with its text and the Bold and
    ''' DoubleSize flags. AddWithValue binds the two Booleans as OLE DB Boolean values.
    ''' </summary>
    Public Function ActualizarDatosLeyenda(ByVal BDD As String,
                                           ByVal SVR As String,
                                           ByVal Leyenda As Int32,
                                           ByVal Renglon As Int32,
                                           ByVal Descripcion As Object,
                                           ByVal Bold As Boolean,
                                           ByVal DoubleSize As Boolean) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader


        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_ActualizarDatosLeyenda")

        ConsultaCom.Parameters.AddWithValue("@Leyenda", Leyenda)
        ConsultaCom.Parameters.AddWithValue("@Renglon", Renglon)
        ConsultaCom.Parameters.AddWithValue("@Descripcion", Descripcion)
        ConsultaCom.Parameters.AddWithValue("@Bold", Bold)
        ConsultaCom.Parameters.AddWithValue("@DoubleSize", DoubleSize)

        AbrirConexion(Conn)

        Consulta = ConsultaCom.ExecuteReader(CommandBehavior.CloseConnection)

        ActualizarDatosLeyenda = Consulta

    End Function

    ''' <summary>
    ''' Calls sp_BorrarLeyenda with the legend number. The returned reader still has to be closed so
    ''' that its connection is released.
    ''' </summary>
    Public Function BorrarDatosLeyenda(ByVal BDD As String,
                                       ByVal SVR As String,
                                       ByVal Leyenda As Int32) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader


        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_BorrarLeyenda")

        ConsultaCom.Parameters.AddWithValue("@Leyenda", Leyenda)

        AbrirConexion(Conn)

        Consulta = ConsultaCom.ExecuteReader(CommandBehavior.CloseConnection)

        BorrarDatosLeyenda = Consulta

    End Function


End Class
End Namespace
