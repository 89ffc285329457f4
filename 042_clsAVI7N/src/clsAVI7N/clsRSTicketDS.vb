Imports System.Data.OleDb
Namespace clsAVI7N
''' <summary>
''' Builds in one DataSet the tables a sale ticket or POS ticket report reads. Each table is filled
''' from its own procedure over a single connection.
''' </summary>
Public Class clsRSTicketDS
    Public Function RSTicketDS(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As DataSet
        'Se inicializa el objeto DataSet que se va a regresar
        Dim DSTicket As DataSet = New DataSet
        'Se inicializa la conexión que se utilizara para consultar los datos del ticket
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        Conexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        'Se inicializan los objetos DataTable que almacenarán los datos provenientes de cada uno de los Store Procedures que se van a ejecutar
        DSTicket.Tables.Add("Membrete")
        DSTicket.Tables.Add("Logotipo")
        DSTicket.Tables.Add("Leyenda")
        DSTicket.Tables.Add("Detalle")
        DSTicket.Tables.Add("Impuestos")
        DSTicket.Tables.Add("Calendario")
        ' Conexion is Nothing at this point. PrepararConexion must run before AbrirConexion, which
        ' reads Conexion.State.
        PrepararConexion(Conexion)
        AbrirConexion(Conexion)
        Try
        'Se inicializa el reader que se utilizará para guardar los datos provenientes del procedimiento almacenado
        Dim mReader As OleDbDataReader
        'Se ejecuta Store Procedure que regresa el encabezado y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_TicketEncabezado")
        Comando.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        mReader = Comando.ExecuteReader()
        ' Each reader is disposed before the next ExecuteReader because a connection accepts only
        ' one open data reader. Keeping one open makes the next ExecuteReader throw.
        Using (mReader)
            If mReader.HasRows Then
                DSTicket.Tables("Membrete").Load(mReader)
            End If
        End Using
        'Se ejecuta Store Procedure que regresa el logotipo de la empresa y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_TicketLogotipo")
        Comando.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        Dim mReaderLogo As OleDbDataReader
        mReaderLogo = Comando.ExecuteReader()
        Using (mReaderLogo)
            If mReaderLogo.HasRows Then
                DSTicket.Tables("Logotipo").Load(mReaderLogo)
            End If
        End Using
        'Se ejecuta Store Procedure que regresa la leyenda a mostrar en el ticket y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_TicketLeyenda")
        Comando.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        Dim mReaderLeyenda As OleDbDataReader
        mReaderLeyenda = Comando.ExecuteReader()
        Using (mReaderLeyenda)
            If mReaderLeyenda.HasRows Then
                DSTicket.Tables("Leyenda").Load(mReaderLeyenda)
            End If
        End Using
        'Se ejecuta Store Procedure que regresa el detalle y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_TicketDeVentaDatosCompletos")
        Comando.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        Dim mReaderDetalle As OleDbDataReader
        mReaderDetalle = Comando.ExecuteReader()
        Using (mReaderDetalle)
            If mReaderDetalle.HasRows Then
                DSTicket.Tables("Detalle").Load(mReaderDetalle)
            End If
        End Using
        'Se ejecuta Store Procedure que regresa los impuestos y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_TicketDeVentaImpuestos")
        Comando.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        Dim mReaderImpuestos As OleDbDataReader
        mReaderImpuestos = Comando.ExecuteReader()
        Using (mReaderImpuestos)
            If mReaderImpuestos.HasRows Then
                DSTicket.Tables("Impuestos").Load(mReaderImpuestos)
            End If
        End Using
        'Se ejecuta Store Procedure que regresa los pagos y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_CalendarioDePagosPorIdVentaE")
        Comando.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        Dim mReaderPagos As OleDbDataReader
        mReaderPagos = Comando.ExecuteReader()
        Using (mReaderPagos)
            If mReaderPagos.HasRows Then
                DSTicket.Tables("Calendario").Load(mReaderPagos)
            End If
        End Using
        'En este punto ya se cargaron los Datatables del DataSet, se cierra la conexión y se manda el DataSet a quien hizo la consulta
        Finally
        CerrarConexion(Conexion)
        End Try
        RSTicketDS = DSTicket
    End Function
    ''' <summary>
    ''' Same sequence as RSTicketDS keyed by IdPOSE, but it fills only four tables. There is no
    ''' Impuestos or Calendario table in this DataSet.
    ''' </summary>
    Public Function RSTicketPOSDS(ByVal BDD As String, ByVal SVR As String, ByVal IdPOSE As Integer) As DataSet
        'Se inicializa el objeto DataSet que se va a regresar
        Dim DSTicket As DataSet = New DataSet
        'Se inicializa la conexión que se utilizara para consultar los datos del ticket
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        Conexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        'Se inicializan los objetos DataTable que almacenarán los datos provenientes de cada uno de los Store Procedures que se van a ejecutar
        DSTicket.Tables.Add("Membrete")
        DSTicket.Tables.Add("Logotipo")
        DSTicket.Tables.Add("Leyenda")
        DSTicket.Tables.Add("Detalle")
        PrepararConexion(Conexion)
        AbrirConexion(Conexion)
        Try
        'Se inicializa el reader que se utilizará para guardar los datos provenientes del procedimiento almacenado
        Dim mReader As OleDbDataReader
        'Se ejecuta Store Procedure que regresa el encabezado y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_TicketEncabezadoPOS")
        ' @IdPOSE is re-added after each PrepararComandoPA for the same reason as in RSTicketDS.
        Comando.Parameters.AddWithValue("@IdPOSE", IdPOSE)
        mReader = Comando.ExecuteReader()
        Using (mReader)
            If mReader.HasRows Then
                DSTicket.Tables("Membrete").Load(mReader)
            End If
        End Using
        'Se ejecuta Store Procedure que regresa el logotipo de la empresa y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_TicketLogotipoPOS")
        Comando.Parameters.AddWithValue("@IdPOSE", IdPOSE)
        Dim mReaderLogo As OleDbDataReader
        mReaderLogo = Comando.ExecuteReader()
        Using (mReaderLogo)
            If mReaderLogo.HasRows Then
                DSTicket.Tables("Logotipo").Load(mReaderLogo)
            End If
        End Using
        'Se ejecuta Store Procedure que regresa la leyenda a mostrar en el ticket y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_TicketLeyendaPOS")
        Comando.Parameters.AddWithValue("@IdPOSE", IdPOSE)
        Dim mReaderLeyenda As OleDbDataReader
        mReaderLeyenda = Comando.ExecuteReader()
        Using (mReaderLeyenda)
            If mReaderLeyenda.HasRows Then
                DSTicket.Tables("Leyenda").Load(mReaderLeyenda)
            End If
        End Using
        'Se ejecuta Store Procedure que regresa el detalle y se carga al datatable correspondiente
        PrepararComandoPA(Conexion, Comando, "sp_TicketPOSDatosCompletos")
        Comando.Parameters.AddWithValue("@IdPOSE", IdPOSE)
        Dim mReaderDetalle As OleDbDataReader
        mReaderDetalle = Comando.ExecuteReader()
        Using (mReaderDetalle)
            If mReaderDetalle.HasRows Then
                DSTicket.Tables("Detalle").Load(mReaderDetalle)
            End If
        End Using
        Finally
        CerrarConexion(Conexion)
        End Try
        RSTicketPOSDS = DSTicket
    End Function
End Class
End Namespace
