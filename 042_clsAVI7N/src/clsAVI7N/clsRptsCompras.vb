Imports System.Data.OleDb

Namespace clsAVI7N
''' <summary>
''' Runs three purchase report stored procedures and returns each one's OleDbDataReader for the
''' caller to read and close. Every method keeps the same order: store SVR and BDD in the shared
''' gSVR and gBDD, let PrepararConexion and PrepararComandoPA set up the connection and a
''' stored-procedure command, add the filter values as parameters, open with AbrirConexion and
''' execute. The methods differ only in the procedure name and the parameters they send.
''' </summary>
Public Class clsRptsCompras
    Public Function ReporteDeCompras(ByVal BDD As String, _
                                     ByVal SVR As String, _
                                     ByVal Almacen As Integer, _
                                     ByVal TipoDeSeleccion As Integer, _
                                     ByVal TipoDePeriodo As Integer, _
                                     ByVal Periodo As Integer, _
                                     ByVal Año As Integer, _
                                     ByVal FechaInicio As Object, _
                                     ByVal FechaTermino As Object) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        ' Each call overwrites these shared fields, so anything reading them afterwards sees the
        ' server and database of the most recent report call.
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cn)
        PrepararComandoPA(cn, cmd, "sp_ReporteDeCompras")
        ' The OLE DB provider binds stored procedure parameters by position, not by the names
        ' given here, so these seven must be added in the order the procedure declares them;
        ' swapping two lines would send values to the wrong parameters.
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        cmd.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        cmd.Parameters.AddWithValue("@Periodo", Periodo)
        cmd.Parameters.AddWithValue("@Año", Año)
        ' Because FechaInicio and FechaTermino are Object, a caller can pass a DateTime or
        ' DBNull.Value, and AddWithValue takes the OLE DB type from whatever runtime value
        ' arrives.
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        AbrirConexion(cn)
        Return EjecutarLector(cn, cmd)
    End Function
    'ReporteDeCompras

    Public Function ReporteGeneralDeCompras(ByVal BDD As String, _
                                            ByVal SVR As String, _
                                            ByVal Almacen As Integer, _
                                            ByVal TipoDeSeleccion As Integer, _
                                            ByVal TipoDePeriodo As Integer, _
                                            ByVal Periodo As Integer, _
                                            ByVal Año As Integer, _
                                            ByVal FechaInicio As Object, _
                                            ByVal FechaTermino As Object, _
                                            ByVal SoloLosPrimeros As Integer, _
                                            ByVal Primeros As Integer, _
                                            ByVal Orden As Object, _
                                            ByVal Direccion As Object, _
                                            ByVal Concentrado As Integer) As OleDbDataReader

        Dim cn As New OleDbConnection

        Dim cmd As New OleDbCommand

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        ' Twelve values go to this procedure: the seven from ReporteDeCompras in the same order,
        ' then SoloLosPrimeros, Primeros, Orden, Direccion and Concentrado. BDD and SVR never
        ' become parameters.
        PrepararComandoPA(cn, cmd, "sp_ReporteGeneralDeCompras")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        cmd.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        cmd.Parameters.AddWithValue("@Periodo", Periodo)
        cmd.Parameters.AddWithValue("@Año", Año)
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        cmd.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        cmd.Parameters.AddWithValue("@Primeros", Primeros)
        ' Orden and Direccion are Object, so their parameter types depend on what the caller
        ' passes, unlike the Integer parameters around them.
        cmd.Parameters.AddWithValue("@Orden", Orden)
        cmd.Parameters.AddWithValue("@Direccion", Direccion)
        cmd.Parameters.AddWithValue("@Concentrado", Concentrado)

        AbrirConexion(cn)

        Return EjecutarLector(cn, cmd)
    End Function
    'ReporteGeneralDeCompras

    Public Function ReporteDeComprasPorProveedor(ByVal BDD As String, _
                                                 ByVal SVR As String, _
                                                 ByVal Almacen As Integer, _
                                                 ByVal Proveedor As Integer, _
                                                 ByVal MetodoDePago As Object, _
                                                 ByVal FormaDePago As Object, _
                                                 ByVal TipoDeDocumento As Object, _
                                                 ByVal Producto As Object, _
                                                 ByVal ProductoDescripcion As Object, _
                                                 ByVal TipoDeSeleccion As Integer, _
                                                 ByVal TipoDePeriodo As Integer, _
                                                 ByVal Periodo As Integer, _
                                                 ByVal Año As Integer, _
                                                 ByVal FechaInicio As Object, _
                                                 ByVal FechaTermino As Object) As OleDbDataReader

        Dim cn As New OleDbConnection

        Dim cmd As New OleDbCommand

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        ' Thirteen parameters are sent: Almacen and Proveedor first, then five Object filters,
        ' then the same six period values as the other two reports, still in positional order.
        PrepararComandoPA(cn, cmd, "sp_ReporteDeComprasPorProveedor")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        ' The five Object filters from MetodoDePago to ProductoDescripcion let a caller send
        ' DBNull.Value, a string or a number, and each goes across as the type of its runtime
        ' value.
        cmd.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        cmd.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        cmd.Parameters.AddWithValue("@TipoDeDocumento", TipoDeDocumento)
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@ProductoDescripcion", ProductoDescripcion)
        cmd.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        cmd.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        cmd.Parameters.AddWithValue("@Periodo", Periodo)
        cmd.Parameters.AddWithValue("@Año", Año)
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaTermino", FechaTermino)

        AbrirConexion(cn)

        ' The reader comes back unread and this method keeps no reference to it, so reading and
        ' closing it is left to the caller.
        Return EjecutarLector(cn, cmd)
    End Function
    'ReporteDeComprasPorProveedor
End Class
End Namespace
