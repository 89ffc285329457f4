' Runs stored procedures that read, insert, update and delete Nave, Zona and Anaquel records,
' keyed by Almacen and by the id of the parent record, and hands the open data reader back to the
' caller. Every method follows the same sequence: store the server and database names in the
' shared gSVR and gBDD, let PrepararConexion and PrepararComandoPA fill in the connection and
' command, bind parameters, open with AbrirConexion, then execute. No method closes anything
' itself. Every method except BorrarDatosNave returns a reader opened with
' CommandBehavior.CloseConnection, so the caller owns the connection until it closes that reader.
' The class keeps no instance state, but each call overwrites gSVR and gBDD.
Namespace clsAVI7N
Public Class clsMantAnaqueles

    ''' <summary>
    ''' Returns the rows of sp_NavesPorAlmacen for one Almacen value. The reader comes back open and
    ''' positioned before the first row, so the caller must call Read before reading any column and
    ''' must close the reader to release the connection.
    ''' </summary>
    Public Function ConsultaNavesPorAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        ' The objects created by New above are dropped here. The command used below therefore
        ' exists only if PrepararComandoPA assigns one into Comando; otherwise the Parameters call
        ' that follows would hit a null reference.
        Conexion = Nothing
        Comando = Nothing
        ' gSVR and gBDD are set before PrepararConexion because that call receives no server or
        ' database argument. They keep these values after the method returns, so any later code
        ' reading them sees the pair from the most recent call.
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_NavesPorAlmacen")
        ' AddWithValue takes the provider type from the runtime value, here an Integer. The OleDb
        ' provider binds parameters by position rather than by name, so the order of these calls
        ' must match the order of the procedure's parameters.
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        ' Opening comes only after every parameter is bound, so a failure while building the
        ' command leaves no connection open.
        AbrirConexion(Conexion)
        ' CloseConnection ties the connection to the reader: closing the reader closes the
        ' connection. The caller holds no other handle on that connection.
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Reads one nave by IdNave through sp_DatosNave. Use HasRows or the result of the first Read
    ''' to tell whether a matching row came back.
    ''' </summary>
    Public Function ConsultaDatosNave(ByVal BDD As String, ByVal SVR As String, ByVal IdNave As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_DatosNave")
        Comando.Parameters.AddWithValue("@IdNave", IdNave)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)


    End Function

    ''' <summary>
    ''' Nave is typed Object, so the caller may pass a text description or any other value, and
    ''' AddWithValue picks the OleDb type from whatever runtime type arrives. Almacen still binds as
    ''' an Integer.
    ''' </summary>
    Public Function ConsultaDatosNaveDescripcion(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Nave As Object) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_DatosNaveDescripcion")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Nave", Nave)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)


    End Function

    ''' <summary>
    ''' Deletes by IdNave through sp_BorrarDatosNave. Unlike every other method in this class, it
    ''' gets its reader from EjecutarLector, which receives both the connection and the command,
    ''' instead of calling ExecuteReader here with CloseConnection.
    ''' </summary>
    Public Function BorrarDatosNave(ByVal BDD As String, ByVal SVR As String, ByVal IdNave As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_BorrarDatosNave")
        Comando.Parameters.AddWithValue("@IdNave", IdNave)
        AbrirConexion(Conexion)
        Return EjecutarLector(Conexion, Comando)


    End Function

    ''' <summary>
    ''' Inserts a nave under Almacen through sp_GrabarNave. No id is sent, so any key the new row
    ''' receives comes from the procedure, and if it is returned it arrives as rows in the reader.
    ''' </summary>
    Public Function GrabarDatosNave(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Descripcion As String, ByVal Ubicacion As Object) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_GrabarNave")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' Ubicacion is Object, as Nave is in the lookup methods, so its database type follows the
        ' runtime value the caller supplies.
        Comando.Parameters.AddWithValue("@Ubicacion", Ubicacion)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function


    ''' <summary>
    ''' Updates the nave identified by IdNave within Almacen. Activo travels as a Boolean parameter,
    ''' so one call both edits the text fields and sets the active flag.
    ''' </summary>
    Public Function RegrabarDatosNave(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdNave As Integer, ByVal Descripcion As String, ByVal Ubicacion As Object, ByVal Activo As Boolean) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_RegrabarNave")
        ' Binding order here is Almacen, IdNave, Descripcion, Ubicacion, Activo. Because OleDb
        ' binds by position, swapping or inserting a line shifts every later value into the wrong
        ' procedure parameter; for example, moving Descripcion first would send the text into the
        ' Almacen slot.
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@IdNave", IdNave)
        Comando.Parameters.AddWithValue("@Descripcion", Descripcion)
        Comando.Parameters.AddWithValue("@Ubicacion", Ubicacion)
        Comando.Parameters.AddWithValue("@Activo", Activo)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' No As clause is declared, which compiles only with Option Strict off and makes the return
    ''' type Object. Callers receive the reader as Object and must convert it to OleDbDataReader to
    ''' use its members with early binding.
    ''' </summary>
    Public Function ConsultaZonasPorAlmacenYNave(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdNave As Integer)

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_DatosZonasPorAlmacenYNave")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@IdNave", IdNave)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Unlike the description lookup below, only IdZona is sent to sp_DatosZona; neither Almacen
    ''' nor the nave is passed.
    ''' </summary>
    Public Function ConsultaDatosZona(ByVal BDD As String, ByVal SVR As String, ByVal IdZona As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_DatosZona")
        Comando.Parameters.AddWithValue("@IdZona", IdZona)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

    Public Function ConsultaDatosZonaDescripcion(ByVal BDD As String, ByVal SVR As String, ByVal ALM As Integer, ByVal NAV As Integer, ByVal Zona As Object) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_DatosZonaDescripcion")
        Comando.Parameters.AddWithValue("@Almacen", ALM)
        Comando.Parameters.AddWithValue("@Nave", NAV)
        Comando.Parameters.AddWithValue("@Zona", Zona)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Deletes by IdZona and still returns a reader. A caller that ignores the result must still
    ''' close it, because the connection stays open until the reader is closed.
    ''' </summary>
    Public Function BorrarDatosZona(ByVal BDD As String, ByVal SVR As String, ByVal IdZona As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_BorrarDatosZona")
        Comando.Parameters.AddWithValue("@IdZona", IdZona)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function


    Public Function GrabarDatosZona(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdNave As Integer, ByVal Descripcion As String) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_GrabarZona")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@IdNave", IdNave)
        Comando.Parameters.AddWithValue("@Descripcion", Descripcion)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Updates the zona identified by IdZona. Parameters bind in the order Almacen, IdNave, IdZona,
    ''' Descripcion, Activo, which must match the declared order of sp_RegrabarZona.
    ''' </summary>
    Public Function RegrabarDatosZona(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdNave As Integer, ByVal IdZona As Integer, ByVal Descripcion As String, ByVal Activo As Boolean) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_RegrabarZona")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@IdNave", IdNave)
        Comando.Parameters.AddWithValue("@IdZona", IdZona)
        Comando.Parameters.AddWithValue("@Descripcion", Descripcion)
        Comando.Parameters.AddWithValue("@Activo", Activo)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Like the zona list, this has no As clause and returns Object. Almacen, IdNave and IdZona
    ''' together select the rows that sp_DatosAnaquelesPorAlmacenNaveYZona returns.
    ''' </summary>
    Public Function ConsultaAnaquelesPorAlmacenNaveYZona(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdNave As Integer, ByVal IdZona As Integer)

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_DatosAnaquelesPorAlmacenNaveYZona")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@IdNave", IdNave)
        Comando.Parameters.AddWithValue("@IdZona", IdZona)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Reads one anaquel by IdAnaquel alone. The caller must close the returned reader to release
    ''' its connection.
    ''' </summary>
    Public Function ConsultaDatosAnaquel(ByVal BDD As String, ByVal SVR As String, ByVal IdAnaquel As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_DatosAnaquel")
        Comando.Parameters.AddWithValue("@IdAnaquel", IdAnaquel)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Here Nave and Zona are Integer and only Anaquel is Object. The hierarchy keys therefore
    ''' always bind as integers, and only the anaquel value takes its type from the caller.
    ''' </summary>
    Public Function ConsultaDatosAnaquelDescripcion(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Nave As Integer, ByVal Zona As Integer, ByVal Anaquel As Object) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_DatosAnaquelDescripcion")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Nave", Nave)
        Comando.Parameters.AddWithValue("@Zona", Zona)
        Comando.Parameters.AddWithValue("@Anaquel", Anaquel)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function


    ''' <summary>
    ''' Deletes by IdAnaquel through sp_BorrarDatosAnaquel. As with the other deletes that use
    ''' ExecuteReader, the connection closes only when the caller closes the returned reader.
    ''' </summary>
    Public Function BorrarDatosAnaquel(ByVal BDD As String, ByVal SVR As String, ByVal IdAnaquel As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_BorrarDatosAnaquel")
        Comando.Parameters.AddWithValue("@IdAnaquel", IdAnaquel)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Inserts an anaquel under Almacen, IdNave and IdZona, together with its stock limits,
    ''' dimensions, capacity and weight. The Decimal arguments bind as Decimal parameters through
    ''' AddWithValue.
    ''' </summary>
    Public Function GrabarDatosAnaquel(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdNave As Integer, ByVal IdZona As Integer, ByVal Descripcion As String, ByVal StockMinimo As [Decimal], ByVal StockMaximo As [Decimal], ByVal Alto As [Decimal], ByVal Ancho As [Decimal], ByVal Largo As [Decimal], ByVal Volumen As [Decimal], ByVal Capacidad As [Decimal], ByVal Peso As [Decimal]) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_GrabarAnaquel")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@IdNave", IdNave)
        Comando.Parameters.AddWithValue("@IdZona", IdZona)
        Comando.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' The stock limits go through unchanged, with no range check in this method; for example,
        ' StockMinimo 10 with StockMaximo 5 is sent exactly as 10 and 5.
        Comando.Parameters.AddWithValue("@StockMinimo", StockMinimo)
        Comando.Parameters.AddWithValue("@StockMaximo", StockMaximo)
        Comando.Parameters.AddWithValue("@Alto", Alto)
        Comando.Parameters.AddWithValue("@Ancho", Ancho)
        Comando.Parameters.AddWithValue("@Largo", Largo)
        Comando.Parameters.AddWithValue("@Capacidad", Capacidad)
        Comando.Parameters.AddWithValue("@Peso", Peso)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Updates the anaquel identified by IdAnaquel with the same measurement fields as the insert,
    ''' plus the Activo flag.
    ''' </summary>
    Public Function RegrabarDatosAnaquel(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdNave As Integer, ByVal IdZona As Integer, ByVal IdAnaquel As Integer, ByVal Descripcion As String, ByVal StockMinimo As [Decimal], ByVal StockMaximo As [Decimal], ByVal Alto As [Decimal], ByVal Ancho As [Decimal], ByVal Largo As [Decimal], ByVal Volumen As [Decimal], ByVal Capacidad As [Decimal], ByVal Peso As [Decimal], ByVal Activo As Boolean) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_RegrabarAnaquel")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@IdNave", IdNave)
        Comando.Parameters.AddWithValue("@IdZona", IdZona)
        ' IdAnaquel binds fourth, after the three parent keys and before Descripcion. With
        ' positional binding, it must line up with the fourth parameter of sp_RegrabarAnaquel.
        Comando.Parameters.AddWithValue("@IdAnaquel", IdAnaquel)
        Comando.Parameters.AddWithValue("@Descripcion", Descripcion)
        Comando.Parameters.AddWithValue("@StockMinimo", StockMinimo)
        Comando.Parameters.AddWithValue("@StockMaximo", StockMaximo)
        Comando.Parameters.AddWithValue("@Alto", Alto)
        Comando.Parameters.AddWithValue("@Ancho", Ancho)
        Comando.Parameters.AddWithValue("@Largo", Largo)
        Comando.Parameters.AddWithValue("@Capacidad", Capacidad)
        Comando.Parameters.AddWithValue("@Peso", Peso)
        ' Activo binds last, after Peso, so it fills the final parameter slot of the procedure.
        Comando.Parameters.AddWithValue("@Activo", Activo)
        AbrirConexion(Conexion)
        Return Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
