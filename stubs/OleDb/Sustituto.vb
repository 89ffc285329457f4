' STAND-IN (stubs/OleDb): replaces the SQL Server providers System.Data.OleDb (Provider=SqlOleDB) and
' System.Data.SqlClient, which Mono does not implement, with a small library over MySqlConnector
' against the local MariaDB started by BaseDeDatos/iniciar.sh. Only the members the program calls.
' The parts compile against the real System.Data; the build step Reencaminar (Reencaminar.targets)
' points their references at this assembly in the program's and the tests' output folders.
'
' What it does as the program relies on:
'  - Data Source is never dialled: AVI_MARIADB (host:port, default 127.0.0.1:3316) is; Initial Catalog
'    picks the database. User Id and Password are not used (the local user is "avi").
'  - A stored procedure becomes CALL name(...) with the parameters by position (names ignored); an
'    output parameter (or an OUT one of the procedure) goes through a session variable and its value
'    is set as soon as the command has run. A text (Date) given for a DATE/DATETIME parameter of the
'    procedure is read as day-month-year, as SQL Server does with the program's dates.
'  - Results are read whole when the command runs: HasRows answers before Read, several readers may
'    be pending on one connection, and the physical connection goes back to the pool at once, so a
'    connection that is never closed holds nothing.
'  - A text command (CommandType.Text) runs with MariaDB's sql_mode MSSQL ([bracketed] names), without
'    the default schema dbo. before names.
'  - The licence servers are refused (ServidoresDeLicencia.vb).
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports MySqlConnector

Namespace SustitutoDeDatos

    ''' <summary>Runs the commands of the stand-in's connections on MariaDB.</summary>
    Public Module Motor
        Private ReadOnly Parametros As New Dictionary(Of String, List(Of String()))(StringComparer.OrdinalIgnoreCase)

        ''' <summary>host:port of the MariaDB the stand-in dials.</summary>
        Public Function Direccion() As String
            Dim valor As String = Environment.GetEnvironmentVariable("AVI_MARIADB")
            Return If(String.IsNullOrWhiteSpace(valor), "127.0.0.1:3316", valor.Trim())
        End Function

        ''' <summary>The keywords of a connection string, as SQLOLEDB and SqlClient read them.</summary>
        Friend Function LeerCadena(cadena As String) As DbConnectionStringBuilder
            Dim lector As New DbConnectionStringBuilder()
            lector.ConnectionString = If(cadena, "")
            Return lector
        End Function

        Friend Function Valor(lector As DbConnectionStringBuilder, ParamArray claves() As String) As String
            Dim encontrado As Object = Nothing
            For Each clave In claves
                If lector.TryGetValue(clave, encontrado) Then Return CStr(encontrado).Trim()
            Next
            Return ""
        End Function

        Friend Function CadenaMariaDB(baseDeDatos As String, segundos As Integer) As String
            Dim dir As String = Direccion()
            Dim corte As Integer = dir.LastIndexOf(":"c)
            Dim b As New MySqlConnectionStringBuilder With {
                .Server = If(corte > 0, dir.Substring(0, corte), dir),
                .Port = If(corte > 0, CUInt(dir.Substring(corte + 1)), 3316UI),
                .UserID = "avi",
                .Database = baseDeDatos,
                .AllowUserVariables = True,
                .ConvertZeroDateTime = True,
                .SslMode = MySqlSslMode.None,
                .ConnectionTimeout = CUInt(If(segundos > 0, segundos, 15)),
                .MaximumPoolSize = 200}
            Return b.ConnectionString
        End Function

        ''' <summary>Runs the command and returns every result set (those with columns) and the row count.</summary>
        Friend Function Ejecutar(conexion As ConexionBase, texto As String, tipo As CommandType,
                                 parametros As IList(Of DbParameter), segundos As Integer,
                                 ByRef afectados As Integer) As List(Of DataTable)
            If conexion Is Nothing Then Throw New InvalidOperationException("ExecuteReader: Connection property has not been initialized.")
            If conexion.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            Dim tablas As New List(Of DataTable)
            ' Every command opens its own physical connection from the pool and closes it at the
            ' end, so session state left by an earlier command of the same ConexionBase, such as
            ' temporary tables or variables, is not carried over, whereas one SqlConnection or
            ' OleDbConnection keeps a single session while it is open.
            Using fisica As New MySqlConnection(CadenaMariaDB(conexion.Database, conexion.TiempoDeEspera))
                fisica.Open()
                Using orden As MySqlCommand = fisica.CreateCommand()
                    orden.CommandTimeout = If(segundos > 0, segundos, 0)
                    Dim salidas As New List(Of KeyValuePair(Of DbParameter, String))
                    If tipo = CommandType.StoredProcedure Then
                        orden.CommandText = "SET SESSION sql_mode=DEFAULT"
                        orden.ExecuteNonQuery()
                        orden.CommandText = Llamada(fisica, texto, parametros, orden, salidas)
                    Else
                        orden.CommandText = "SET SESSION sql_mode='MSSQL'"
                        orden.ExecuteNonQuery()
                        orden.CommandText = EsquemaDbo.Replace(texto, "")
                        For Each p In parametros
                            ' Each parameter is passed without its name, in the order it was
                            ' added; SqlClient would instead bind it to the @name in the text.
                            orden.Parameters.Add(New MySqlParameter With {.Value = ValorSimple(p.Value)})
                        Next
                    End If
                    Using lector As MySqlDataReader = orden.ExecuteReader()
                        Do
                            If lector.FieldCount > 0 Then tablas.Add(LeerTabla(lector))
                        Loop While lector.NextResult()
                        afectados = lector.RecordsAffected
                    End Using
                    If salidas.Count > 0 Then
                        orden.Parameters.Clear()
                        orden.CommandText = "SELECT " & String.Join(", ", salidas.Select(Function(s) s.Value))
                        Using lector As MySqlDataReader = orden.ExecuteReader()
                            lector.Read()
                            For i As Integer = 0 To salidas.Count - 1
                                salidas(i).Key.Value = lector.GetValue(i)
                            Next
                        End Using
                    End If
                End Using
            End Using
            Return tablas
        End Function

        ''' <summary>CALL name(...) with the parameters in the order they were added.</summary>
        Private Function Llamada(fisica As MySqlConnection, nombre As String, parametros As IList(Of DbParameter),
                                 orden As MySqlCommand, salidas As List(Of KeyValuePair(Of DbParameter, String))) As String
            Dim declarados As List(Of String()) = Declaracion(fisica, nombre)
            Dim previos As New List(Of String)
            Dim argumentos As New List(Of String)
            Dim posicion As Integer = 0
            For Each p In parametros
                ' A ReturnValue parameter is left out of the CALL and never gets a value, while
                ' SqlClient fills it with the procedure's return code after the command has run.
                If p.Direction = ParameterDirection.ReturnValue Then Continue For
                Dim modo As String = "IN", tipoSql As String = ""
                If posicion < declarados.Count Then modo = declarados(posicion)(0) : tipoSql = declarados(posicion)(1)
                Dim valorP As Object = ValorSimple(p.Value)
                If TypeOf valorP Is String AndAlso (tipoSql = "date" OrElse tipoSql = "datetime" OrElse tipoSql = "timestamp") Then
                    valorP = TextoAFecha(CStr(valorP))
                End If
                If p.Direction <> ParameterDirection.Input OrElse modo <> "IN" Then
                    Dim variable As String = "@_s" & posicion
                    If p.Direction = ParameterDirection.Output Then
                        previos.Add(variable & " = NULL")
                    Else
                        previos.Add(variable & " = @_p" & posicion)
                        orden.Parameters.AddWithValue("@_p" & posicion, valorP)
                    End If
                    argumentos.Add(variable)
                    salidas.Add(New KeyValuePair(Of DbParameter, String)(p, variable))
                Else
                    argumentos.Add("@_p" & posicion)
                    orden.Parameters.AddWithValue("@_p" & posicion, valorP)
                End If
                posicion += 1
            Next
            Dim llamar As String = "CALL `" & nombre.Replace("`", "``").Trim() & "`(" & String.Join(", ", argumentos) & ")"
            If previos.Count > 0 Then llamar = "SET " & String.Join(", ", previos) & "; " & llamar
            Return llamar
        End Function

        ''' <summary>Mode and data type of each parameter the procedure declares, in order.</summary>
        Private Function Declaracion(fisica As MySqlConnection, nombre As String) As List(Of String())
            Dim clave As String = fisica.Database & "." & nombre.Trim()
            SyncLock Parametros
                If Parametros.ContainsKey(clave) Then Return Parametros(clave)
            End SyncLock
            Dim lista As New List(Of String())
            Using consulta As MySqlCommand = fisica.CreateCommand()
                consulta.CommandText = "SELECT PARAMETER_MODE, DATA_TYPE FROM information_schema.PARAMETERS " &
                    "WHERE SPECIFIC_SCHEMA = DATABASE() AND SPECIFIC_NAME = @nombre AND ROUTINE_TYPE = 'PROCEDURE' " &
                    "AND ORDINAL_POSITION > 0 ORDER BY ORDINAL_POSITION"
                consulta.Parameters.AddWithValue("@nombre", nombre.Trim())
                Using lector = consulta.ExecuteReader()
                    While lector.Read()
                        lista.Add({lector.GetString(0).ToUpperInvariant(), lector.GetString(1).ToLowerInvariant()})
                    End While
                End Using
            End Using
            SyncLock Parametros
                Parametros(clave) = lista
            End SyncLock
            Return lista
        End Function

        ''' <summary>Enum values (such as SqlDbType.Int given as a value) go as their number; Nothing as NULL.</summary>
        Private Function ValorSimple(valor As Object) As Object
            If valor Is Nothing Then Return DBNull.Value
            If TypeOf valor Is [Enum] Then Return Convert.ToInt64(valor)
            Return valor
        End Function

        ''' <summary>SQL Server's default schema before a name (dbo.Tabla, [dbo].[Tabla]): MariaDB has none.</summary>
        Private ReadOnly EsquemaDbo As New Regex("(?<![\w\].])(?:\[dbo\]|dbo)\.(?=[\[\w])", RegexOptions.IgnoreCase)

        Private ReadOnly FormaDMA As New Regex(
            "^(\d{1,2})[-/.](\d{1,2})[-/.](\d{4})(?:[ T]+(\d{1,2}):(\d{2})(?::(\d{2})(?:[.,](\d{1,7}))?)?\s*(?:([ap])\.?\s*m\.?)?)?$",
            RegexOptions.IgnoreCase)

        ''' <summary>
        ''' A date given as text: day-month-year (dd-MM-yyyy, dd/MM/yyyy, with an optional time and
        ''' a. m./p. m.), or year-month-day. Empty text is 1900-01-01, as in SQL Server.
        ''' </summary>
        Friend Function TextoAFecha(texto As String) As Object
            Dim t As String = texto.Trim()
            If t = "" Then Return New DateTime(1900, 1, 1)
            Dim m As Match = FormaDMA.Match(t)
            If m.Success Then
                Dim hora As Integer = If(m.Groups(4).Success, CInt(m.Groups(4).Value), 0)
                If m.Groups(8).Success Then
                    If hora = 12 Then hora = 0
                    If m.Groups(8).Value.ToLowerInvariant() = "p" Then hora += 12
                End If
                Dim fecha As New DateTime(CInt(m.Groups(3).Value), CInt(m.Groups(2).Value), CInt(m.Groups(1).Value), hora,
                                          If(m.Groups(5).Success, CInt(m.Groups(5).Value), 0), If(m.Groups(6).Success, CInt(m.Groups(6).Value), 0))
                If m.Groups(7).Success Then fecha = fecha.AddTicks(CLng(m.Groups(7).Value.PadRight(7, "0"c)))
                Return fecha
            End If
            Return t
        End Function

        Private Function LeerTabla(lector As MySqlDataReader) As DataTable
            Dim tabla As New DataTable()
            For i As Integer = 0 To lector.FieldCount - 1
                Dim nombre As String = lector.GetName(i)
                ' Column names differ from SqlClient's, which keeps them as the server gives them:
                ' an unnamed column becomes Column plus its position and a repeated name gets a
                ' number, so SELECT 1, a, a yields Column1, a and a1, and GetName and reader(name)
                ' see those names.
                If nombre = "" Then nombre = "Column" & (i + 1)
                Dim unico As String = nombre, n As Integer = 1
                While tabla.Columns.Contains(unico)
                    unico = nombre & n : n += 1
                End While
                tabla.Columns.Add(unico, lector.GetFieldType(i))
            Next
            Dim valores(lector.FieldCount - 1) As Object
            While lector.Read()
                lector.GetValues(valores)
                tabla.Rows.Add(valores)
            End While
            tabla.AcceptChanges()
            Return tabla
        End Function
    End Module

    ''' <summary>Connection: keeps the connection string and its state; no physical connection stays open.</summary>
    Public MustInherit Class ConexionBase
        Inherits DbConnection
        Private mCadena As String = ""
        Private mEstado As ConnectionState = ConnectionState.Closed
        Friend TiempoDeEspera As Integer = 15
        Private mBase As String = ""
        Private mFuente As String = ""

        Public Overrides Property ConnectionString As String
            Get
                Return mCadena
            End Get
            Set(value As String)
                Dim lector As DbConnectionStringBuilder = LeerCadena(value)
                Revisar(lector)
                ' No keyword is required, so an OLE DB string without Provider is accepted here,
                ' while System.Data.OleDb throws ArgumentException for it.
                mCadena = If(value, "")
                mBase = Valor(lector, "Initial Catalog", "Database")
                mFuente = Valor(lector, "Data Source", "Server", "Address")
                Dim segundos As String = Valor(lector, "Connection Timeout", "Connect Timeout", "Timeout")
                TiempoDeEspera = If(segundos = "", 15, CInt(segundos))
            End Set
        End Property

        ''' <summary>Keywords a provider rejects.</summary>
        Protected Overridable Sub Revisar(lector As DbConnectionStringBuilder)
        End Sub

        Public Overrides ReadOnly Property Database As String
            Get
                Return mBase
            End Get
        End Property
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return mFuente
            End Get
        End Property
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' A fixed text, not the version the server reports; the real providers also throw
                ' when it is read on a closed connection.
                Return "10.11"
            End Get
        End Property
        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return mEstado
            End Get
        End Property
        Public Overrides ReadOnly Property ConnectionTimeout As Integer
            Get
                Return TiempoDeEspera
            End Get
        End Property

        ''' <summary>Checks that the database answers; the licence servers always refuse.</summary>
        Public Overrides Sub Open()
            If mEstado = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already Open (state=Open).")
            If mCadena = "" Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            ServidoresDeLicencia.Revisar(mBase)
            Using fisica As New MySqlConnection(CadenaMariaDB(mBase, TiempoDeEspera))
                fisica.Open()
            End Using
            mEstado = ConnectionState.Open
        End Sub
        Public Overrides Sub Close()
            mEstado = ConnectionState.Closed
        End Sub
        ''' <summary>
        ''' Only the name changes, whatever the state and whether the database exists; the real
        ''' providers require an open connection and throw for an unknown database. The next command
        ''' uses the new name.
        ''' </summary>
        Public Overrides Sub ChangeDatabase(databaseName As String)
            mBase = databaseName
        End Sub
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If mEstado <> ConnectionState.Open Then Throw New InvalidOperationException("BeginTransaction requires an open and available Connection. The connection's current state is closed.")
            Throw New NotSupportedException("Las transacciones no están en el sustituto de base de datos.")
        End Function
        Protected Overrides Sub Dispose(disposing As Boolean)
            mEstado = ConnectionState.Closed
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Command: text, type and timeout; the parameters are in the provider's collection.</summary>
    Public MustInherit Class ComandoBase
        Inherits DbCommand
        Private mTexto As String = ""
        Private mTipo As CommandType = CommandType.Text
        Private mSegundos As Integer = 30

        Public Overrides Property CommandText As String
            Get
                Return mTexto
            End Get
            Set(value As String)
                mTexto = If(value, "")
            End Set
        End Property
        Public Overrides Property CommandTimeout As Integer
            Get
                Return mSegundos
            End Get
            Set(value As Integer)
                mSegundos = value
            End Set
        End Property
        Public Overrides Property CommandType As CommandType
            Get
                Return mTipo
            End Get
            Set(value As CommandType)
                mTipo = value
            End Set
        End Property
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        ''' <summary>
        ''' Stored only: Correr never passes the transaction on, and none can be begun, since
        ''' BeginDbTransaction throws.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction

        Friend Function Correr(ByRef afectados As Integer) As List(Of DataTable)
            Return Ejecutar(CType(DbConnection, ConexionBase), mTexto, mTipo, DbParameterCollection.Cast(Of DbParameter)().ToList(), mSegundos, afectados)
        End Function
        Public Overrides Function ExecuteNonQuery() As Integer
            Dim afectados As Integer = -1
            Correr(afectados)
            Return afectados
        End Function
        Public Overrides Function ExecuteScalar() As Object
            Dim tablas = Correr(0)
            If tablas.Count = 0 OrElse tablas(0).Rows.Count = 0 Then Return Nothing
            Return tablas(0).Rows(0)(0)
        End Function
        ''' <summary>
        ''' Cancel and Prepare do nothing, unlike the real providers; by the time a reader exists,
        ''' the results have already been read whole.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub
        Public Overrides Sub Prepare()
        End Sub
    End Class

    ''' <summary>Parameter: name, value, direction and size; bound by position.</summary>
    Public MustInherit Class ParametroBase
        Inherits DbParameter
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        ''' <summary>
        ''' Size, like DbType and IsNullable, is stored only; Motor sends the value whole, whereas
        ''' SqlClient truncates variable-length input values to Size.
        ''' </summary>
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object
        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    ''' <summary>Parameter collection of a command, in the order the parameters were added.</summary>
    Public MustInherit Class ColeccionDeParametros(Of T As DbParameter)
        Inherits DbParameterCollection
        Protected ReadOnly Lista As New List(Of T)

        Protected Function Agregar(p As T) As T
            Lista.Add(p)
            Return p
        End Function
        Protected Function Buscar(nombre As String) As T
            Dim i As Integer = IndexOf(nombre)
            ' The message names OleDbParameter for both providers; SqlClient's names SqlParameter
            ' and SqlParameterCollection.
            If i < 0 Then Throw New IndexOutOfRangeException("An OleDbParameter with ParameterName '" & nombre & "' is not contained by this OleDbParameterCollection.")
            Return Lista(i)
        End Function
        Public Overrides Function Add(value As Object) As Integer
            ' Nothing and a parameter already held by this or another collection are added without
            ' a check, whereas the real collections throw ArgumentNullException and
            ' ArgumentException for them.
            Lista.Add(CType(value, T))
            Return Lista.Count - 1
        End Function
        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub
        Public Overrides Sub Clear()
            Lista.Clear()
        End Sub
        Public Overrides Function Contains(value As Object) As Boolean
            Return Lista.Contains(TryCast(value, T))
        End Function
        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(Lista, ICollection).CopyTo(array, index)
        End Sub
        Public Overrides ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property
        Public Overrides Function GetEnumerator() As IEnumerator
            Return Lista.GetEnumerator()
        End Function
        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return Lista(index)
        End Function
        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return Buscar(parameterName)
        End Function
        Public Overrides Function IndexOf(value As Object) As Integer
            Return Lista.IndexOf(TryCast(value, T))
        End Function
        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return Lista.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Overrides Sub Insert(index As Integer, value As Object)
            Lista.Insert(index, CType(value, T))
        End Sub
        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides Sub Remove(value As Object)
            Lista.Remove(TryCast(value, T))
        End Sub
        Public Overrides Sub RemoveAt(index As Integer)
            Lista.RemoveAt(index)
        End Sub
        Public Overrides Sub RemoveAt(parameterName As String)
            Lista.RemoveAt(IndexOf(parameterName))
        End Sub
        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            Lista(index) = CType(value, T)
        End Sub
        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            Lista(IndexOf(parameterName)) = CType(value, T)
        End Sub
        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return Lista
            End Get
        End Property
    End Class

    ''' <summary>Reader over the result sets read whole when the command ran.</summary>
    Public MustInherit Class LectorEnMemoria
        Inherits DbDataReader
        Private ReadOnly mLector As DataTableReader
        Private ReadOnly mAfectados As Integer

        Friend Sub New(tablas As List(Of DataTable), afectados As Integer)
            If tablas.Count = 0 Then tablas.Add(New DataTable())
            mLector = New DataTableReader(tablas.ToArray())
            mAfectados = afectados
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mLector.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mLector.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mLector.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mAfectados
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return mLector(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return mLector(name)
            End Get
        End Property
        Public Overrides Sub Close()
            mLector.Close()
        End Sub
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return mLector.GetBoolean(ordinal)
        End Function
        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return mLector.GetByte(ordinal)
        End Function
        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Return mLector.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return mLector.GetChar(ordinal)
        End Function
        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Return mLector.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return mLector.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
            Return mLector.GetDateTime(ordinal)
        End Function
        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return mLector.GetDecimal(ordinal)
        End Function
        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return mLector.GetDouble(ordinal)
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return mLector.GetFieldType(ordinal)
        End Function
        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return mLector.GetFloat(ordinal)
        End Function
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return mLector.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return mLector.GetInt16(ordinal)
        End Function
        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return mLector.GetInt32(ordinal)
        End Function
        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return mLector.GetInt64(ordinal)
        End Function
        Public Overrides Function GetName(ordinal As Integer) As String
            Return mLector.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return mLector.GetOrdinal(name)
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            Return mLector.GetSchemaTable()
        End Function
        Public Overrides Function GetString(ordinal As Integer) As String
            Return mLector.GetString(ordinal)
        End Function
        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return mLector.GetValue(ordinal)
        End Function
        Public Overrides Function GetValues(values() As Object) As Integer
            Return mLector.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return mLector.IsDBNull(ordinal)
        End Function
        Public Overrides Function NextResult() As Boolean
            Return mLector.NextResult()
        End Function
        Public Overrides Function Read() As Boolean
            Return mLector.Read()
        End Function
    End Class

End Namespace
