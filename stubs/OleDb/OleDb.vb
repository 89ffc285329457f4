' STAND-IN (stubs/OleDb): the System.Data.OleDb classes the program calls (Provider=SqlOleDB), over
' MariaDB through SustitutoDeDatos (Sustituto.vb). Signatures as in .NET Framework's System.Data.
Imports System.Data.Common
Imports SustitutoDeDatos

Namespace System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Char] = 129
        VarBinary = 204
        LongVarBinary = 205
    End Enum

    Public NotInheritable Class OleDbConnection
        Inherits ConexionBase
        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
        ''' <summary>
        ''' No transaction ever comes back: ConexionBase throws InvalidOperationException on a
        ''' closed connection and NotSupportedException on an open one, whereas System.Data.OleDb
        ''' begins a real transaction.
        ''' </summary>
        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return CType(MyBase.BeginTransaction(), OleDbTransaction)
        End Function
        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function
    End Class

    Public NotInheritable Class OleDbTransaction
        Inherits DbTransaction
        Private Sub New()
        End Sub
        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return Nothing
            End Get
        End Property
        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return IsolationLevel.ReadCommitted
            End Get
        End Property
        ''' <summary>
        ''' Commit and Rollback do nothing and Connection is Nothing, unlike the OleDb transaction;
        ''' with a private constructor and BeginTransaction always throwing, no instance is made.
        ''' </summary>
        Public Overrides Sub Commit()
        End Sub
        Public Overrides Sub Rollback()
        End Sub
    End Class

    Public NotInheritable Class OleDbCommand
        Inherits ComandoBase
        Private mConexion As OleDbConnection
        Private ReadOnly mParametros As New OleDbParameterCollection()

        Public Sub New()
        End Sub
        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub
        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            mConexion = connection
        End Sub
        Public Shadows Property Connection As OleDbConnection
            Get
                Return mConexion
            End Get
            Set(value As OleDbConnection)
                mConexion = value
            End Set
        End Property
        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mConexion
            End Get
            Set(value As DbConnection)
                mConexion = CType(value, OleDbConnection)
            End Set
        End Property
        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParametros
            End Get
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mParametros
            End Get
        End Property
        Public Shadows Function ExecuteReader() As OleDbDataReader
            Dim afectados As Integer = -1
            Dim tablas = Correr(afectados)
            Return New OleDbDataReader(tablas, afectados)
        End Function
        ''' <summary>
        ''' The behavior is ignored, so flags such as CloseConnection or SingleRow have no effect,
        ''' unlike OleDb.
        ''' </summary>
        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Return ExecuteReader()
        End Function
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader()
        End Function
        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits ParametroBase
        Public Sub New()
        End Sub
        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
        Public Sub New(name As String, dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub
        Public Sub New(name As String, dataType As OleDbType, size As Integer)
            ParameterName = name
            OleDbType = dataType
            Me.Size = size
        End Sub
        ''' <summary>
        ''' A plain property here, not tied to DbType as in System.Data.OleDb; only Value and
        ''' Direction reach the server, so the type and size given to Add have no effect.
        ''' </summary>
        Public Property OleDbType As OleDbType
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits ColeccionDeParametros(Of OleDbParameter)
        Friend Sub New()
        End Sub
        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Return Agregar(New OleDbParameter(parameterName, value))
        End Function
        Public Shadows Function Add(value As OleDbParameter) As OleDbParameter
            Return Agregar(value)
        End Function
        <Obsolete("Add(String, Object) has been deprecated.  Use AddWithValue(String, Object).")>
        Public Shadows Function Add(parameterName As String, value As Object) As OleDbParameter
            Return Agregar(New OleDbParameter(parameterName, value))
        End Function
        Public Shadows Function Add(parameterName As String, oleDbType As OleDbType) As OleDbParameter
            Return Agregar(New OleDbParameter(parameterName, oleDbType))
        End Function
        Public Shadows Function Add(parameterName As String, oleDbType As OleDbType, size As Integer) As OleDbParameter
            Return Agregar(New OleDbParameter(parameterName, oleDbType, size))
        End Function
        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return Lista(index)
            End Get
            Set(value As OleDbParameter)
                Lista(index) = value
            End Set
        End Property
        Default Public Shadows Property Item(parameterName As String) As OleDbParameter
            Get
                Return Buscar(parameterName)
            End Get
            Set(value As OleDbParameter)
                Lista(IndexOf(parameterName)) = value
            End Set
        End Property
    End Class

    Public NotInheritable Class OleDbDataReader
        Inherits LectorEnMemoria
        Friend Sub New(tablas As List(Of DataTable), afectados As Integer)
            MyBase.New(tablas, afectados)
        End Sub
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter
        Private mSeleccion As OleDbCommand
        Public Sub New()
        End Sub
        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub
        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return mSeleccion
            End Get
            Set(value As OleDbCommand)
                mSeleccion = value
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

End Namespace
