' STAND-IN (stubs/OleDb): the System.Data.SqlClient classes the program calls, over MariaDB through
' SustitutoDeDatos (Sustituto.vb). Signatures as in .NET Framework's System.Data. Like SqlClient, the
' connection rejects the OLE DB keyword Provider.
Imports System.Data.Common
Imports SustitutoDeDatos

Namespace System.Data.SqlClient

    ''' <summary>
    ''' BeginTransaction comes from ConexionBase and always throws, NotSupportedException once open,
    ''' whereas SqlConnection begins a transaction.
    ''' </summary>
    Public NotInheritable Class SqlConnection
        Inherits ConexionBase
        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
        Protected Overrides Sub Revisar(lector As DbConnectionStringBuilder)
            ' Only Provider is rejected; SqlConnection throws this ArgumentException for any
            ' keyword it does not know.
            If lector.ContainsKey("Provider") Then Throw New ArgumentException("Keyword not supported: 'provider'.")
        End Sub
        Public Shadows Function CreateCommand() As SqlCommand
            Return New SqlCommand("", Me)
        End Function
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function
    End Class

    Public NotInheritable Class SqlCommand
        Inherits ComandoBase
        Private mConexion As SqlConnection
        Private ReadOnly mParametros As New SqlParameterCollection()

        Public Sub New()
        End Sub
        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub
        Public Sub New(cmdText As String, connection As SqlConnection)
            CommandText = cmdText
            mConexion = connection
        End Sub
        Public Shadows Property Connection As SqlConnection
            Get
                Return mConexion
            End Get
            Set(value As SqlConnection)
                mConexion = value
            End Set
        End Property
        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mConexion
            End Get
            Set(value As DbConnection)
                mConexion = CType(value, SqlConnection)
            End Set
        End Property
        ''' <summary>
        ''' Parameters reach the server in the order they were added, their names unused, whereas
        ''' SqlClient matches each by name.
        ''' </summary>
        Public Shadows ReadOnly Property Parameters As SqlParameterCollection
            Get
                Return mParametros
            End Get
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mParametros
            End Get
        End Property
        Public Shadows Function ExecuteReader() As SqlDataReader
            Dim afectados As Integer = -1
            Dim tablas = Correr(afectados)
            Return New SqlDataReader(tablas, afectados)
        End Function
        ''' <summary>
        ''' The behavior is ignored, so CloseConnection and the other flags have no effect.
        ''' </summary>
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader()
        End Function
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlParameter()
        End Function
    End Class

    Public NotInheritable Class SqlParameter
        Inherits ParametroBase
        Public Sub New()
        End Sub
        Public Sub New(parameterName As String, value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub
        Public Sub New(parameterName As String, dbType As SqlDbType)
            Me.ParameterName = parameterName
            SqlDbType = dbType
        End Sub
        Public Sub New(parameterName As String, dbType As SqlDbType, size As Integer)
            Me.ParameterName = parameterName
            SqlDbType = dbType
            Me.Size = size
        End Sub
        ''' <summary>
        ''' Not tied to DbType as in SqlClient; only Value and Direction reach the server, so the
        ''' type and size have no effect.
        ''' </summary>
        Public Property SqlDbType As SqlDbType
    End Class

    Public NotInheritable Class SqlParameterCollection
        Inherits ColeccionDeParametros(Of SqlParameter)
        Friend Sub New()
        End Sub
        Public Function AddWithValue(parameterName As String, value As Object) As SqlParameter
            Return Agregar(New SqlParameter(parameterName, value))
        End Function
        Public Shadows Function Add(value As SqlParameter) As SqlParameter
            Return Agregar(value)
        End Function
        Public Shadows Function Add(parameterName As String, sqlDbType As SqlDbType) As SqlParameter
            Return Agregar(New SqlParameter(parameterName, sqlDbType))
        End Function
        Public Shadows Function Add(parameterName As String, sqlDbType As SqlDbType, size As Integer) As SqlParameter
            Return Agregar(New SqlParameter(parameterName, sqlDbType, size))
        End Function
        Default Public Shadows Property Item(index As Integer) As SqlParameter
            Get
                Return Lista(index)
            End Get
            Set(value As SqlParameter)
                Lista(index) = value
            End Set
        End Property
        Default Public Shadows Property Item(parameterName As String) As SqlParameter
            Get
                Return Buscar(parameterName)
            End Get
            Set(value As SqlParameter)
                Lista(IndexOf(parameterName)) = value
            End Set
        End Property
    End Class

    Public NotInheritable Class SqlDataReader
        Inherits LectorEnMemoria
        Friend Sub New(tablas As List(Of DataTable), afectados As Integer)
            MyBase.New(tablas, afectados)
        End Sub
    End Class

    Public NotInheritable Class SqlDataAdapter
        Inherits DbDataAdapter
        Private mSeleccion As SqlCommand
        Public Sub New()
        End Sub
        Public Sub New(selectCommand As SqlCommand)
            Me.SelectCommand = selectCommand
        End Sub
        Public Shadows Property SelectCommand As SqlCommand
            Get
                Return mSeleccion
            End Get
            Set(value As SqlCommand)
                mSeleccion = value
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

End Namespace
