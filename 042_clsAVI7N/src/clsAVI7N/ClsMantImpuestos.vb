' Reads and rewrites tax rows for products, price lists and purchase lines through SQL stored
' procedures over OLE DB. Most methods share one sequence. They store the caller's database and
' server in the shared gBDD and gSVR, prepare a connection and a stored-procedure command, bind
' the keys, open the connection and return a data reader. These readers are opened without
' CommandBehavior.CloseConnection, so closing a reader does not by itself close its connection.
' ConsultaDatosImpuestos alone prepares its connection with PrepararConexionSAT. The two DS
' methods build their connection from clsConexion instead, fill a DataSet through a data adapter
' and dispose the connection before returning.
Imports System.Data
Imports System.Data.OleDb
Namespace clsAVI7N

Public Class clsMantImpuestos
    ' Procedimiento que Consulta los Datos de los Impuestos 
    Public Function ConsultaDatosImpuestos(ByVal BDD As String, _
                                           ByVal SVR As String, _
                                           Optional ByVal TipoDeImpuesto As String = "") As OleDb.OleDbDataReader
        Dim cnSAT As OleDbConnection = New OleDbConnection
        Dim cmSAT As OleDbCommand = New OleDbCommand

        ' Both variables are Nothing after this; cmSAT becomes usable only because
        ' PrepararComandoPA assigns it through its argument.
        cnSAT = Nothing
        cmSAT = Nothing

        gBDD = BDD
        gSVR = SVR
        ' Only this method prepares its connection with PrepararConexionSAT; every other reader
        ' method in the class uses PrepararConexion.
        PrepararConexionSAT(cnSAT)

        PrepararComandoPA(cnSAT, cmSAT, "sp_ConsultaDatosImpuestos")
        ' When TipoDeImpuesto is omitted, the optional default binds an empty string, not DBNull.
        cmSAT.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)

        AbrirConexion(cnSAT)
        Return cmSAT.ExecuteReader
    End Function
    ' Procedimiento que consulta los Impuestos del SAT
    Public Function ConsultaImpuestosSAT(ByVal BDD As String, _
                                 ByVal SVR As String) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        ' The procedure takes no parameters, so the command goes from preparation straight to
        ' execution.
        PrepararComandoPA(cnAVI, cmAVI, "sp_ConsultaImpuestosSAT")

        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader
    End Function
    ' Procedimiento que Regraba Impuestos por L-D-P
    Public Function RegrabarImpuestosPorLDP(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal IdCompraE As Integer, _
                                 ByVal IdCompraD As Integer, _
                                 ByVal Lista As Integer, _
                                 ByVal Secuencia As Integer, _
                                 ByVal TipoDeImpuesto As String, _
                                 ByVal Porcentaje As Integer) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_RegrabarImpuestosPorLDP")

        ' OLE DB binds by position, so these five calls must follow the procedure's parameter
        ' order.
        cmAVI.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        cmAVI.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        cmAVI.Parameters.AddWithValue("@Lista", Lista)
        cmAVI.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        ' Porcentaje is an Integer, so a rate of 16 goes out as the whole number 16, and this
        ' signature cannot carry a fractional rate.
        cmAVI.Parameters.AddWithValue("@Porcentaje", Porcentaje)

        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader
    End Function
    ' Procedimiento que consulta Impuestos por Producto
    Public Function ConsultaImpuestosPorProducto(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Producto As String) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_ConsultaImpuestosPorProducto")
        ' Producto is a String, so a code such as "00123" binds as text and keeps its leading
        ' zeros.
        cmAVI.Parameters.AddWithValue("@Producto", Producto)
        '--Recupera Impuestos por Producto
        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader
    End Function
    ' Procedimiento que consulta Impuestos por Producto y Lista
    Public Function ConsultaImpuestosPorProductoYLista(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Producto As String, _
                                 ByVal Lista As Integer) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_ConsultaImpuestosPorProductoYLista")
        ' The text product goes first and the integer list second, matching the procedure's
        ' positional parameters.
        cmAVI.Parameters.AddWithValue("@Producto", Producto)
        cmAVI.Parameters.AddWithValue("@Lista", Lista)
        '--Recupera Impuestos por Producto
        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader
    End Function

    ' Procedimiento que consulta Impuestos por IdCompraE, IdCompraD, Lista y Tipo de Impuesto
    Public Function ConsultaImpuestosPorIdCompraEyDListaTDI(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal IdCompraE As Integer, _
                                 ByVal IdCompraD As Integer, _
                                 ByVal Lista As Integer, _
                                 ByVal TipoDeImpuesto As String) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_ConsultaImpuestosPorIdCompraEyDListaTDI")
        ' The two purchase ids, the list and the tax type are bound in this fixed order, which OLE
        ' DB uses instead of the names.
        cmAVI.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        cmAVI.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        cmAVI.Parameters.AddWithValue("@Lista", Lista)
        cmAVI.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        '--Recupera Impuestos por Producto
        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader
    End Function
    ' Procedimiento que consulta Impuestos por Producto, Lista, Tipo de Impuesto e Impuesto 
    Public Function ConsultaImpuestosPorProdListaTDIeImpuesto(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Producto As String, _
                                 ByVal Lista As Integer, _
                                 ByVal TipoDeImpuesto As String, _
                                 ByVal Impuesto As String) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_ConsultaImpuestosPorProdListaTDIeImpuesto")
        ' Four keys, three of them text, narrow the lookup; their order here must match the
        ' procedure's declaration.
        cmAVI.Parameters.AddWithValue("@Producto", Producto)
        cmAVI.Parameters.AddWithValue("@Lista", Lista)
        cmAVI.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmAVI.Parameters.AddWithValue("@Impuesto", Impuesto)
        '--Recupera Impuestos por Producto
        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader
    End Function
    ' Procedimiento que consulta Impuestos Retenidos por Producto
    Public Function ConsultaImpuestosRetenidosXPL0(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Producto As String) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_ImpuestosRetenidosPorProductoL0")
        ' This is the same procedure that DSConsultaImpuestosRetenidosXPL0 runs; this method
        ' returns a forward-only reader, while that one returns a DataSet.
        cmAVI.Parameters.AddWithValue("@Producto", Producto)
        '--Recupera Impuestos por Producto
        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader
    End Function
    ' Procedimiento que consulta Impuestos Trasladados por Producto
    Public Function ConsultaImpuestosTrasladadosXPL0(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Producto As String) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_ImpuestosTrasladadosPorProductoL0")
        ' This is the same procedure that DSConsultaImpuestosTrasladadosXPL0 runs, returned here
        ' as a live reader instead of a DataSet.
        cmAVI.Parameters.AddWithValue("@Producto", Producto)
        '--Recupera Impuestos por Producto
        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader
    End Function
    '---------------------------------------------------------------------------------
    ' consulta de impuestos Retenidos x Producto
    Public Function DSConsultaImpuestosRetenidosXPL0(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Producto As String) As DataSet
        'Declaramos las variables
        gSVR = SVR
        ' The globals are set before clsConexion is created and ConexionAVI is read, the same
        ' order the reader methods keep before preparing their connections.
        gBDD = BDD

        Dim dsImpRet As New DataSet
        Dim conexLoc As clsConexion = New clsConexion
        ' Using disposes the connection when the block ends, even when Fill throws an exception,
        ' so nothing stays open after the call.
        Using cnAVI As OleDbConnection = New OleDbConnection(conexLoc.ConexionAVI)

            Dim daImpRet As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
            Dim dcmRegistroD As OleDbCommand = New OleDbCommand

            ' The connection is never opened explicitly; OleDbDataAdapter.Fill opens a closed
            ' connection itself and closes it again when it finishes.
            dcmRegistroD.Connection = cnAVI
            dcmRegistroD.CommandType = CommandType.StoredProcedure

            dcmRegistroD.CommandText = "sp_ImpuestosRetenidosPorProductoL0"
            dcmRegistroD.Parameters.AddWithValue("@Producto", Producto)

            daImpRet.SelectCommand = dcmRegistroD
            ' Rows land in a table named ImpRet, and callers must read them by that exact name
            ' from the returned DataSet.
            daImpRet.Fill(dsImpRet, "ImpRet")

        End Using
        ' The DataSet is returned only after the connection has been disposed; its rows are held
        ' in memory, so it needs no connection to be read.
        Return dsImpRet
    End Function
    ' Consulta de Impuestos Trasladados x Producto
    Public Function DSConsultaImpuestosTrasladadosXPL0(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Producto As String) As DataSet
        'Declaramos las variables
        gSVR = SVR
        gBDD = BDD

        Dim dsImpTras As New DataSet
        Dim conexLoc As clsConexion = New clsConexion
        ' The connection string comes from ConexionAVI, just as for the withheld-tax DataSet, and
        ' the connection is disposed at End Using.
        Using cnAVI As OleDbConnection = New OleDbConnection(conexLoc.ConexionAVI)

            Dim daImpTras As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
            Dim dcmRegistroD As OleDbCommand = New OleDbCommand


            dcmRegistroD.Connection = cnAVI
            dcmRegistroD.CommandType = CommandType.StoredProcedure

            dcmRegistroD.CommandText = "sp_ImpuestosTrasladadosPorProductoL0"
            dcmRegistroD.Parameters.AddWithValue("@Producto", Producto)

            daImpTras.SelectCommand = dcmRegistroD
            ' This table is named ImpTra, not ImpTras like the local variable, so callers must use
            ' this exact name.
            daImpTras.Fill(dsImpTras, "ImpTra")
        End Using
        Return dsImpTras
    End Function
End Class
End Namespace
