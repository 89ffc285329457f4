' Reads and updates base price lists through three stored procedures. Each follows the sequence
' used by the other maintenance classes: set the shared gBDD and gSVR, call PrepararConexion and
' PrepararComandoPA, add parameters, call AbrirConexion, then execute. Every method returns an
' OleDbDataReader opened with CommandBehavior.CloseConnection, so closing the reader is what
' closes the connection.
Namespace clsALVIVIO
Public Class clsMantPorcentajesBase


    ''' <summary>
    ''' SoloOpcionesDePrecio defaults to False when omitted and is always sent, so the procedure
    ''' never sees the parameter missing.
    ''' </summary>
    Public Function ConsultaListasDePreciosBase(ByVal BDD As String, ByVal SVR As String, Optional SoloOpcionesDePrecio As Boolean = False) As OleDb.OleDbDataReader
        'Funcion para consultar las listas de precios base
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_ConsultaListasDePreciosBase")
        cmmAuxiliar.Parameters.AddWithValue("@SoloOpcionesDePrecio", SoloOpcionesDePrecio)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function


    Public Function ConsultaListaDePreciosBase(ByVal BDD As String, ByVal SVR As String, ByVal Lista As Integer) As OleDb.OleDbDataReader
        'Funcion para consultar una lista de precios base
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_ConsultaListaDePreciosBase")
        ' Lista selects the single list whose data this reader returns.
        cmmAuxiliar.Parameters.AddWithValue("@Lista", Lista)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function


    ''' <summary>
    ''' Updates list Lista with the new percentage, display, quantity and authorization settings and
    ''' records Usuario; the six parameters are bound by position and must match the order
    ''' sp_ModificaListaDePreciosBase declares.
    ''' </summary>
    Public Function ModificaListaDePreciosBase(ByVal BDD As String, ByVal SVR As String, ByVal Lista As Integer, ByVal Porcentaje As Decimal, ByVal MostrarODP As Boolean, ByVal CantidadDeProducto As Decimal, ByVal RequiereAutorizacion As Boolean, ByVal Usuario As String) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_ModificaListaDePreciosBase")
        cmmAuxiliar.Parameters.AddWithValue("@Lista", Lista)
        cmmAuxiliar.Parameters.AddWithValue("@Porcentaje", Porcentaje)
        cmmAuxiliar.Parameters.AddWithValue("@MostrarODP", MostrarODP)
        cmmAuxiliar.Parameters.AddWithValue("@CantidadDeProducto", CantidadDeProducto)
        cmmAuxiliar.Parameters.AddWithValue("@RequiereAutorizacion", RequiereAutorizacion)
        cmmAuxiliar.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnConsulta)

        ' Even this update's reader holds the connection until the caller closes it.
        Return cmmAuxiliar.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    End Function

End Class
End Namespace
