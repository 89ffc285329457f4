' Wraps stored procedures named for membretes, one method per procedure: each method copies its
' BDD and SVR arguments into gBDD and gSVR, prepares an OleDb connection and command through
' shared helpers, binds its arguments as parameters, opens the connection and returns what
' EjecutarLector produces for that command. ConsultaMembretesPorNombreDS works differently: it
' takes only the connection string from the prepared connection, fills a DataSet table named
' Membretes over a connection of its own, and disposes that connection before returning. The class
' keeps no fields; the only state its methods touch is gBDD and gSVR, which every call overwrites
' before preparing its connection.
Imports System.Data
Imports System.Data.OleDb
Namespace clsAVI7N
Public Class clsMantMembretes

    ''' <summary>
    ''' The reader is returned still open on the connection opened here. The caller owns it, and
    ''' closing the reader also closes the connection.
    ''' </summary>
    Public Function ConsultaMembretesPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        ' CONN and CMD are Nothing when handed to the helpers, so the later CMD.Parameters and
        ' EjecutarLector calls depend on PrepararConexion and PrepararComandoPA having assigned
        ' them.
        CONN = Nothing
        CMD = Nothing
        ' gBDD and gSVR are not declared in this class, so these assignments overwrite values
        ' other code can see; every method here sets them before PrepararConexion runs, and that
        ' order should be kept.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_MembretesPorNombre")
        AbrirConexion(CONN)
        ConsultaMembretesPorNombre = EjecutarLector(CONN, CMD)
    End Function
    Public Function ConsultaMembretesPorNombreDS(ByVal BDD As String, ByVal SVR As String) As DataSet
        Dim DTS As New DataSet
        Dim CONEXION As New OleDbConnection

        gSVR = SVR
        gBDD = BDD
        ' The prepared connection is used only for its ConnectionString; nothing here opens CONN,
        ' because DA.Fill opens a closed connection itself and closes it again after reading.
        PrepararConexion(CONEXION)
        Using CONN As OleDbConnection = New OleDbConnection(CONEXION.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim CMD As New OleDbCommand

            CMD.Connection = CONN
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "sp_MembretesPorNombre"
            DA.SelectCommand = CMD
            ' The rows land in a table named Membretes, and the DataSet stays usable after the
            ' Using block disposes the connection, since a filled DataSet holds its rows in
            ' memory.
            DA.Fill(DTS, "Membretes")
        End Using
        ConsultaMembretesPorNombreDS = DTS
    End Function
    Public Function ConsultaDatosMembretes(ByVal BDD As String, ByVal SVR As String, ByVal Membrete As Integer) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_DatosMembrete")
        CMD.Parameters.AddWithValue("@Membrete", Membrete)
        AbrirConexion(CONN)
        ConsultaDatosMembretes = EjecutarLector(CONN, CMD)
    End Function
    Public Function GrabarMembrete(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As Object, ByVal TipoDeImpresora As String, ByVal AnchoDePapel As Integer, ByVal UsuarioAGrabar As Object, ByVal FechaDeActualizacion As Object) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_GrabarMembrete")
        ' OleDb binds parameters by position rather than by name, so the order of these
        ' AddWithValue calls must match the order in which the procedure declares its parameters.
        CMD.Parameters.AddWithValue("@Descripcion", Descripcion)
        CMD.Parameters.AddWithValue("@TipoDeImpresora", TipoDeImpresora)
        CMD.Parameters.AddWithValue("@AnchoDePapel", AnchoDePapel)
        CMD.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        CMD.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CONN)
        GrabarMembrete = EjecutarLector(CONN, CMD)
    End Function
    Public Function RegrabarMembrete(ByVal BDD As String, ByVal SVR As String, ByVal Membrete As Integer, ByVal Descripcion As Object, ByVal TipoDeImpresora As String, ByVal AnchoDePapel As Integer, ByVal UsuarioAGrabar As Object, ByVal FechaDeActualizacion As Object) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_RegrabarMembrete")
        ' Same values as GrabarMembrete, with @Membrete placed first, so the record key takes the
        ' first position.
        CMD.Parameters.AddWithValue("@Membrete", Membrete)
        CMD.Parameters.AddWithValue("@Descripcion", Descripcion)
        CMD.Parameters.AddWithValue("@TipoDeImpresora", TipoDeImpresora)
        CMD.Parameters.AddWithValue("@AnchoDePapel", AnchoDePapel)
        CMD.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        CMD.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CONN)
        RegrabarMembrete = EjecutarLector(CONN, CMD)
    End Function
    Public Function ActualizarDatosMembrete(ByVal BDD As String, ByVal SVR As String, ByVal Membrete As Integer, ByVal Renglon As Integer, ByVal Descripcion As Object, ByVal Bold As Boolean, ByVal DoubleSize As Boolean) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_ActualizarDatosMembrete")
        CMD.Parameters.AddWithValue("@Membrete", Membrete)
        CMD.Parameters.AddWithValue("@Renglon", Renglon)
        CMD.Parameters.AddWithValue("@Descripcion", Descripcion)
        CMD.Parameters.AddWithValue("@Bold", Bold)
        CMD.Parameters.AddWithValue("@DoubleSize", DoubleSize)
        AbrirConexion(CONN)
        ActualizarDatosMembrete = EjecutarLector(CONN, CMD)
    End Function
    Public Function BorrarDatosMembrete(ByVal BDD As String, ByVal SVR As String, ByVal Membrete As Integer) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_BorrarMembrete")
        CMD.Parameters.AddWithValue("@Membrete", Membrete)
        AbrirConexion(CONN)
        BorrarDatosMembrete = EjecutarLector(CONN, CMD)
    End Function
End Class
End Namespace
